Imports System.Data.SqlClient

''' <summary>
''' Maharashtra Labour Welfare Fund: the half-yearly statement of contributions (June and December)
''' of a region. The establishment's part goes to [MLWBDetails] and the contributions to
''' [MLWBEmpDetails], both keyed by the organisation's AssesseeNo, FY, return period and region.
''' With nothing saved, the number of employees is those paid in the month ([Monthly Salary
''' Details]) other than the ones marked DoNotComputeMLWF; the contributions are that number times
''' the rates entered. The statement is shown through the FormMLWF report, whose viewer prints it.
''' </summary>
Public Class frmMahLabourWelfare
    ''' <summary>
    ''' Set only while LoadStatement fills the fields, so that Rate_TextChanged does not overwrite
    ''' loaded contributions with employees x rate when txtNoOfEmployees changes.
    ''' </summary>
    Dim blnLoading As Boolean

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmMahLabourWelfare_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            ' The theme copies background images from controls of frmAttaindenceRegForm, so those
            ' buttons must already have their images for the theme to show here.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Centres each title: x = form width / 2 - label width / 2, so a form 800 wide and a label
        ' 200 wide give x = 300.
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' The region starts as the organisation's city but stays editable; leaving the box reloads
        ' the statement for whatever region is typed.
        txtRegion.Text = frmOrganisationIndex.cboCity.Text
        cboFY.Items.Clear()
        ' The FY list holds only the organisation's current financial year, so statements here are
        ' always for that one year.
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        ' Until a period is also selected, the guard in Period_SelectedIndexChanged stops this
        ' selection from loading anything.
        cboFY.SelectedIndex = 0
        ' Selecting the period loads the statement.
        cboPeriod.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The key of a statement: organisation, FY start year, return period and region.
    ''' </summary>
    Private Sub AddKeyParameters(ByVal cmd As SqlCommand)
        cmd.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        ' Only the first four characters of the FY text, its start year, are stored and matched,
        ' so an FY shown as 'YYYY-YY' is keyed as 'YYYY'.
        cmd.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
        ' The period is keyed by its displayed text, so saved rows match only while the combo
        ' items keep the same wording.
        cmd.Parameters.AddWithValue("@ReturnPeriod", cboPeriod.Text)
        cmd.Parameters.AddWithValue("@Region", txtRegion.Text)
    End Sub

    Private Sub Period_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged, cboPeriod.SelectedIndexChanged
        ' Both combos must have a selection before a load runs, which keeps LoadStatement from
        ' querying with an empty period.
        If cboFY.SelectedIndex = -1 Or cboPeriod.SelectedIndex = -1 Then Exit Sub
        LoadStatement()
    End Sub

    ''' <summary>
    ''' Reloading on leave discards any unsaved edits on the form for the previous region.
    ''' </summary>
    Private Sub txtRegion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegion.Leave
        If cboFY.SelectedIndex = -1 Or cboPeriod.SelectedIndex = -1 Then Exit Sub
        LoadStatement()
    End Sub

    ''' <summary>
    ''' The saved statement of the key, else the establishment from frmOrganisationIndex and the
    ''' employees paid in June (FY's first year) or December, leaving out those marked
    ''' DoNotComputeMLWF.
    ''' </summary>
    Private Sub LoadStatement()
        Try
            ' Raised before any field is touched, so every TextChanged fired by the resets below
            ' is ignored by Rate_TextChanged.
            blnLoading = True
            lblFiilFromSave.Visible = False
            ' Defaults for an unsaved statement are one establishment and zero fines and penal
            ' interest. Clearing the rates keeps later rate handling from recomputing until the
            ' user types one.
            txtEstCode.Text = "" : txtEstClass.Text = "" : txtContPaidDet.Text = "" : txtNoOfEstablishments.Text = "1"
            txtFines.Text = "0" : txtPenalInterest.Text = "0" : txtEmployeeRate.Text = "" : txtEmployerRate.Text = ""
            ' The name is first, middle and last joined by single spaces, so an empty middle name
            ' leaves two spaces between the other two.
            txtEstName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEstAddress.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text & "," & frmOrganisationIndex.cboCity.Text
            txtEmployerName.Text = ""

            StrSql = "Select * From [MLWBDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first matching row is read; with no saved row, the organisation defaults
            ' set above stay.
            If sqlReaderTPForms.Read Then
                txtEstCode.Text = sqlReaderTPForms("EstbCode").ToString
                txtEstName.Text = sqlReaderTPForms("EstbName").ToString
                txtEstAddress.Text = sqlReaderTPForms("EstbAddr").ToString
                txtEmployerName.Text = sqlReaderTPForms("NameOfEmployer").ToString
                txtEstClass.Text = sqlReaderTPForms("EstbClass").ToString
                txtContPaidDet.Text = sqlReaderTPForms("ContPaidDet").ToString
                txtNoOfEstablishments.Text = sqlReaderTPForms("NoOfEstblish").ToString
                ' A null or non-numeric value reads as an empty or unparsable string, which Val
                ' turns into 0.
                txtFines.Text = Val(sqlReaderTPForms("AmtEmplyrsRec").ToString)
                lblFiilFromSave.Visible = True
            End If
            ' The reader is closed before the next command runs on the same connection, since an
            ' open reader blocks further commands on it.
            sqlReaderTPForms.Close()

            StrSql = "Select * From [MLWBEmpDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With a saved contribution row, the stored figures are shown as they are and no
            ' payroll count is made.
            If sqlReaderTPForms.Read Then
                txtNoOfEmployees.Text = Val(sqlReaderTPForms("NoOfEmployee").ToString)
                txtEmployeeContribution.Text = Val(sqlReaderTPForms("EEC").ToString)
                txtEmployerContribution.Text = Val(sqlReaderTPForms("ERC").ToString)
                txtPenalInterest.Text = Val(sqlReaderTPForms("PenalInt").ToString)
                sqlReaderTPForms.Close()
            Else
                sqlReaderTPForms.Close()
                ' Matching on the upper-cased first three letters of SalMonth counts a month
                ' whether it is stored as 'Jun', 'June' or 'JUNE'. Employees with DoNotComputeMLWF
                ' null are counted like those with 0, and an employee with several salary rows in
                ' the month counts once.
                StrSql = "Select Count(Distinct S.EmployeeID) From [Monthly Salary Details] S Inner Join [EmployeeInfo] E On E.EmployeeID=S.EmployeeID " & _
                         "Where S.DeductorAssesseeNo=@AssesseeNo And S.FY=@FY And Upper(Left(S.SalMonth,3))=@Month And (E.DoNotComputeMLWF Is Null Or E.DoNotComputeMLWF=0)"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                AddKeyParameters(sqlCmdTPForms)
                ' The first period item counts June salaries and any other item counts December
                ' salaries.
                sqlCmdTPForms.Parameters.AddWithValue("@Month", IIf(cboPeriod.SelectedIndex = 0, "JUN", "DEC"))
                ' A Count query always returns one value, so ExecuteScalar gives 0 rather than
                ' nothing when no one was paid.
                txtNoOfEmployees.Text = Val(sqlCmdTPForms.ExecuteScalar().ToString)
                ' Contributions start at zero and are filled only once the user types a rate.
                txtEmployeeContribution.Text = "0" : txtEmployerContribution.Text = "0"
            End If
            ' Recomputed here because the field changes above may not all have gone through
            ' Amount_TextChanged with final values.
            CalculateTotal()
        Catch ex As Exception
            ' On failure the fields keep whatever was filled before the error.
            LogError(ex.Message, "LoadStatement", True)
        Finally
            ' Cleared in Finally, so rate edits work again even after a failed load.
            blnLoading = False
            StrSql = Nothing : sqlCmdTPForms = Nothing
            ' Closes a reader left open when an exception came between ExecuteReader and Close.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A rate entered gives the contribution: employees x rate.
    ''' </summary>
    Private Sub Rate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoOfEmployees.TextChanged, txtEmployeeRate.TextChanged, txtEmployerRate.TextChanged
        ' Each handled change recomputes both contributions from the current employee count and
        ' rates, so changing the count updates every contribution that has a rate.
        If blnLoading Then Exit Sub
        ' A blank rate leaves the contribution as loaded or typed. Otherwise, 40 employees at rate
        ' 6 gives 240. The new value fires Amount_TextChanged, which refreshes the total.
        If Trim(txtEmployeeRate.Text) <> "" Then txtEmployeeContribution.Text = Val(txtNoOfEmployees.Text) * Val(txtEmployeeRate.Text)
        If Trim(txtEmployerRate.Text) <> "" Then txtEmployerContribution.Text = Val(txtNoOfEmployees.Text) * Val(txtEmployerRate.Text)
    End Sub

    ''' <summary>
    ''' Total = employees' + employer's contributions + fines realised + penal interest.
    ''' </summary>
    Private Sub CalculateTotal()
        ' Val reads the leading number and ignores the rest, so '' is 0 and '12abc' is 12. For
        ' example, 240 + 480 + 0 + 10 gives 730.
        txtTotal.Text = Val(txtEmployeeContribution.Text) + Val(txtEmployerContribution.Text) + Val(txtFines.Text) + Val(txtPenalInterest.Text)
    End Sub

    Private Sub Amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeContribution.TextChanged, txtEmployerContribution.TextChanged, txtFines.TextChanged, txtPenalInterest.TextChanged
        ' Not guarded by blnLoading, so the total also follows every amount written during a load.
        CalculateTotal()
    End Sub

    ''' <summary>
    ''' Replaces the statement of the key in both tables, in one batch.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Recomputed first so the stored TotalRs matches the four amounts being saved.
            CalculateTotal()
            ' The deletes come before the inserts in the same batch, so saving a key again
            ' replaces its rows instead of adding a second pair.
            StrSql = "Delete From [MLWBDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region" & vbCrLf & _
                     "Delete From [MLWBEmpDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region" & vbCrLf & _
                     "Insert Into [MLWBDetails] (AssesseeNo,FY,ReturnPeriod,Region,EstbCode,EstbName,EstbAddr,NameOfEmployer,EstbClass,ContPaidDet,NoOfEstblish,AmtEmplyrsRec) " & _
                     "Values (@AssesseeNo,@FY,@ReturnPeriod,@Region,@EstbCode,@EstbName,@EstbAddr,@NameOfEmployer,@EstbClass,@ContPaidDet,@NoOfEstblish,@AmtEmplyrsRec)" & vbCrLf & _
                     "Insert Into [MLWBEmpDetails] (AssesseeNo,FY,ReturnPeriod,Region,NoOfEmployee,EEC,ERC,PenalInt,TotalRs) " & _
                     "Values (@AssesseeNo,@FY,@ReturnPeriod,@Region,@NoOfEmployee,@EEC,@ERC,@PenalInt,@TotalRs)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            With sqlCmdTPForms.Parameters
                .AddWithValue("@EstbCode", txtEstCode.Text)
                .AddWithValue("@EstbName", txtEstName.Text)
                .AddWithValue("@EstbAddr", txtEstAddress.Text)
                .AddWithValue("@NameOfEmployer", txtEmployerName.Text)
                .AddWithValue("@EstbClass", txtEstClass.Text)
                .AddWithValue("@ContPaidDet", txtContPaidDet.Text)
                ' Numeric columns receive Val of the text, so blank or non-numeric entries are
                ' stored as 0.
                .AddWithValue("@NoOfEstblish", Val(txtNoOfEstablishments.Text))
                .AddWithValue("@AmtEmplyrsRec", Val(txtFines.Text))
                .AddWithValue("@NoOfEmployee", Val(txtNoOfEmployees.Text))
                .AddWithValue("@EEC", Val(txtEmployeeContribution.Text))
                .AddWithValue("@ERC", Val(txtEmployerContribution.Text))
                .AddWithValue("@PenalInt", Val(txtPenalInterest.Text))
                .AddWithValue("@TotalRs", Val(txtTotal.Text))
            End With
            sqlCmdTPForms.ExecuteNonQuery()
            ' The label now tells the user the shown figures are the saved ones.
            lblFiilFromSave.Visible = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            StrSql = "Delete From [MLWBDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region" & vbCrLf & _
                     "Delete From [MLWBEmpDetails] Where AssesseeNo=@AssesseeNo And FY=@FY And ReturnPeriod=@ReturnPeriod And Region=@Region"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            AddKeyParameters(sqlCmdTPForms)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' Runs even when the delete failed. After a successful delete it shows the payroll-derived
        ' defaults again.
        LoadStatement()
    End Sub

    ''' <summary>
    ''' Shows the statement. Refused, as in frmFormProfessionTax, when the payroll module is not
    ''' activated and the trial has expired.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Exit Sub here still runs Finally, which restores the cursor.
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
                Exit Sub
            End If
            CalculateTotal()
            ' A new report object is built for each preview, so each viewer shows the figures as
            ' they were at that click.
            crFormMLWB = New FormMLWF
            ' SetCrText writes each form value into the report text object of the given name, so
            ' these names must match the objects in FormMLWF.
            SetCrText(crFormMLWB, "txtEstCode", txtEstCode.Text)
            SetCrText(crFormMLWB, "txtEstName", txtEstName.Text)
            SetCrText(crFormMLWB, "txtEstAddress", txtEstAddress.Text)
            SetCrText(crFormMLWB, "txtEmployerName", txtEmployerName.Text)
            SetCrText(crFormMLWB, "txtEstClass", txtEstClass.Text)
            SetCrText(crFormMLWB, "txtRegion", txtRegion.Text)
            ' For FY start year Y, the first period prints Y and any other period prints Y + 1
            ' after the period name.
            SetCrText(crFormMLWB, "txtPeriod", cboPeriod.Text & " " & IIf(cboPeriod.SelectedIndex = 0, Strings.Left(cboFY.Text, 4), Val(Strings.Left(cboFY.Text, 4)) + 1))
            SetCrText(crFormMLWB, "txtNoOfEstablishments", txtNoOfEstablishments.Text)
            SetCrText(crFormMLWB, "txtNoOfEmployees", txtNoOfEmployees.Text)
            SetCrText(crFormMLWB, "txtEmployeeContribution", txtEmployeeContribution.Text)
            SetCrText(crFormMLWB, "txtEmployerContribution", txtEmployerContribution.Text)
            SetCrText(crFormMLWB, "txtFines", txtFines.Text)
            SetCrText(crFormMLWB, "txtPenalInterest", txtPenalInterest.Text)
            SetCrText(crFormMLWB, "txtTotal", txtTotal.Text)
            ' CLng rounds the total to a whole number before it is put into words, so the words
            ' can differ from txtTotal when the total has paise.
            SetCrText(crFormMLWB, "txtAmountInWords", AmtToWords(CLng(Val(txtTotal.Text))))
            SetCrText(crFormMLWB, "txtContPaidDet", txtContPaidDet.Text)

            Dim frmRepPreviewObj As New frmRepPreview
            ' The title uses the establishment name as shown on the form, in upper case.
            frmRepPreviewObj.Text = "Labour Welfare Fund Preview For - " & UCase(txtEstName.Text)
            frmRepPreviewObj.crsReportViewer.ReportSource = crFormMLWB
            ' The viewer is shown modelessly, so several previews can be open alongside this form.
            frmRepPreviewObj.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
