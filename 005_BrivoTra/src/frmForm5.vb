Imports System.Data.SqlClient

''' <summary>
''' ESIC Form 5: the return of contributions for a contribution period (April-September or
''' October-March). The header goes to [FormNo 5], the challans to [FormNo 5 ChallanDetails] and the
''' insured persons to [FormNo 5 InsuranceDetails], all keyed by the organisation's AssesseeNo (one
''' saved return per organisation). When the saved return is for another period, the insured persons
''' are computed from [Monthly Salary Details]. Preview and print use the Form5ESIC report.
''' </summary>
Public Class frmForm5
    ReadOnly strPeriodMonths()() As String = {New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP"}, New String() {"OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}}

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' The theme borrows background images from controls on frmAttaindenceRegForm, so that form's
    ''' controls must exist when the theme is applied.
    ''' </summary>
    Private Sub frmForm5_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Centres each title horizontally: x is half the form width minus half the label width, so
        ' a 200-pixel label on an 800-pixel form sits at x = 300.
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' cboFY only ever holds the organisation's current FY. Selecting it raises the shared
        ' handler, which exits while cboPeriod has no selection, so the return is loaded once the
        ' period is set below.
        cboFY.Items.Clear()
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        cboFY.SelectedIndex = 0
        ' Selecting the period loads the return.
        cboPeriod.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The period as stored: first and last day of the six months, dd/MM/yyyy.
    ''' </summary>
    Private Sub GetPeriod(ByRef strFrom As String, ByRef strTo As String)
        ' Val reads the first four characters of the FY text, so "2023-24" gives 2023, and text
        ' not starting with digits gives 0. For 2023, period 0 is 01/04/2023 to 30/09/2023, and
        ' period 1 is 01/10/2023 to 31/03/2024, where the end date crosses into the next year.
        Dim intYear As Integer = Val(Strings.Left(cboFY.Text, 4))
        If cboPeriod.SelectedIndex = 0 Then
            strFrom = "01/04/" & intYear : strTo = "30/09/" & intYear
        Else
            strFrom = "01/10/" & intYear : strTo = "31/03/" & (intYear + 1)
        End If
    End Sub

    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged, cboFY.SelectedIndexChanged
        ' Both combos raise this handler, including during Load before both have a selection; the
        ' -1 check keeps LoadForm5 from running with a half-chosen key.
        If cboPeriod.SelectedIndex = -1 Or cboFY.SelectedIndex = -1 Then Exit Sub
        LoadForm5()
    End Sub

    ''' <summary>
    ''' Shows the saved return when it is for the selected period; otherwise employer details from
    ''' frmOrganisationIndex, the period's months in the challan grid and the insured persons
    ''' computed from the salaries.
    ''' </summary>
    Private Sub LoadForm5()
        ' blnSaved is set only when a header row is found, and it decides between reading the
        ' saved challans and insured persons or building fresh ones.
        Dim strFrom As String = "", strTo As String = ""
        Dim blnSaved As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            GetPeriod(strFrom, strTo)
            ' Defaults from the organisation form are written first and then overwritten by the
            ' saved header when one exists. Space(1) joins the name parts, so an empty middle name
            ' leaves two spaces.
            txtEstName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEstAdd1.Text = frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text
            txtEstAdd2.Text = frmOrganisationIndex.txtAddress3.Text & Space(1) & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")
            lblFiilFromSave.Visible = False

            ' The header must match both the organisation and PeriodFrom, the dd/MM/yyyy string
            ' from GetPeriod. A return saved for the other period therefore leaves blnSaved False,
            ' and computed values are shown.
            StrSql = "SELECT * FROM dbo.[FormNo 5] WHERE AssesseeNo=@AssesseeNo And PeriodFrom=@PeriodFrom"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@PeriodFrom", strFrom)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.Read Then
                blnSaved = True
                txtBrOffice.Text = sqlReaderTPForms("BrOffice").ToString
                txtEmployerCode.Text = sqlReaderTPForms("EmployerCode").ToString
                txtEstName.Text = sqlReaderTPForms("EstName").ToString
                txtEstAdd1.Text = sqlReaderTPForms("EstAdd1").ToString
                txtEstAdd2.Text = sqlReaderTPForms("EstAdd2").ToString
                txtEmployerShare.Text = sqlReaderTPForms("EmployerShare").ToString
                txtEmployerName.Text = sqlReaderTPForms("EmployerName").ToString
                txtEmployerAdd1.Text = sqlReaderTPForms("EmployerAdd1").ToString
                txtEmployerResAdd.Text = sqlReaderTPForms("EmployerResAdd").ToString
                txtDesignation.Text = sqlReaderTPForms("Designation").ToString
                txtPlace.Text = sqlReaderTPForms("Place").ToString
                mskDate.Text = sqlReaderTPForms("Date").ToString
                lblFiilFromSave.Visible = True
            End If
            ' The reader is closed before the adapters below run on the same connection;
            ' SqlConnection allows only one open reader at a time unless multiple active result
            ' sets are enabled.
            sqlReaderTPForms.Close()

            Dim dtChallans As New DataTable, dtInsured As New DataTable
            If blnSaved Then
                ' Details are selected by organisation only, not by period. They belong to the
                ' header found above because save and delete always replace all three tables
                ' together.
                Dim sqlDA As New SqlDataAdapter("SELECT * FROM dbo.[FormNo 5 ChallanDetails] WHERE AssesseeNo=@AssesseeNo", cnTpForms)
                sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                sqlDA.Fill(dtChallans)
                sqlDA = New SqlDataAdapter("SELECT * FROM dbo.[FormNo 5 InsuranceDetails] WHERE AssesseeNo=@AssesseeNo", cnTpForms)
                sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                sqlDA.Fill(dtInsured)
            Else
                ' For an unsaved period the header fields are blanked, and the employer share is
                ' set to "0" so the totals read as numbers. Setting that text also runs
                ' CalculateTotals through TextChanged.
                txtBrOffice.Text = "" : txtEmployerCode.Text = "" : txtEmployerShare.Text = "0"
                txtEmployerName.Text = "" : txtEmployerAdd1.Text = "" : txtEmployerResAdd.Text = "" : txtDesignation.Text = ""
                ' The column names match the saved challan table, so the grid-filling loop below
                ' reads both shapes the same way. The loop adds one row per month of the period,
                ' with date, amount and bank left empty.
                dtChallans.Columns.Add("month") : dtChallans.Columns.Add("challandate") : dtChallans.Columns.Add("Amount") : dtChallans.Columns.Add("BankName")
                For Each strMonth As String In strPeriodMonths(cboPeriod.SelectedIndex)
                    dtChallans.Rows.Add(strMonth, "", "", "")
                Next
                ' Insured persons come from the payroll of the selected FY and months when nothing
                ' is saved for the period.
                dtInsured = ComputeInsuredPersons()
            End If

            ' The challan grid takes exactly the table's row count, so a saved return with no
            ' challan rows shows an empty grid.
            SprChallan_Sheet1.RowCount = dtChallans.Rows.Count
            For i As Integer = 0 To dtChallans.Rows.Count - 1
                SprChallan_Sheet1.Cells(i, 0).Text = dtChallans.Rows(i)("month").ToString
                SprChallan_Sheet1.Cells(i, 1).Text = dtChallans.Rows(i)("challandate").ToString
                SprChallan_Sheet1.Cells(i, 2).Text = dtChallans.Rows(i)("Amount").ToString
                SprChallan_Sheet1.Cells(i, 3).Text = dtChallans.Rows(i)("BankName").ToString
            Next
            ' One blank row is kept after the data so a new insured person can be typed in.
            ' ClearRange wipes every cell first, so values from a previous load never survive.
            ' Rows whose name is blank are skipped by save and print.
            SprInsured_Sheet1.RowCount = dtInsured.Rows.Count + 1
            SprInsured_Sheet1.ClearRange(0, 0, SprInsured_Sheet1.RowCount, SprInsured_Sheet1.ColumnCount, True)
            For i As Integer = 0 To dtInsured.Rows.Count - 1
                With dtInsured.Rows(i)
                    SprInsured_Sheet1.Cells(i, 0).Text = Trim(.Item("InsuranceNo").ToString)
                    SprInsured_Sheet1.Cells(i, 1).Text = .Item("InsuredPersonName").ToString
                    SprInsured_Sheet1.Cells(i, 2).Text = .Item("WagesDays").ToString
                    SprInsured_Sheet1.Cells(i, 3).Text = Trim(.Item("TotWagesAmt").ToString)
                    SprInsured_Sheet1.Cells(i, 4).Text = Trim(.Item("EmpContrDeducted").ToString)
                    SprInsured_Sheet1.Cells(i, 5).Text = Trim(.Item("AvgDailyWages").ToString)
                    SprInsured_Sheet1.Cells(i, 6).Text = .Item("WorkStatus").ToString
                    SprInsured_Sheet1.Cells(i, 7).Text = .Item("Remark").ToString
                End With
            Next
            ' Totals are recomputed once the grids are filled, so the employee share and amount
            ' paid match the loaded rows.
            CalculateTotals()
        Catch ex As Exception
            ' Any failure is logged through LogError, and the form keeps whatever was filled
            ' before the error.
            LogError(ex.Message, "LoadForm5", True)
        Finally
            ' StrSql, sqlCmdTPForms and sqlReaderTPForms are not declared in this class. The
            ' reader is closed here too in case an exception left it open.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One row per employee with ESIC deducted in the period's months: days paid, wages and the
    ''' employee's contribution summed over the months, and the average daily wages (wages / days,
    ''' rounded to 2 places).
    ''' </summary>
    Private Function ComputeInsuredPersons() As DataTable
        ' Rows are grouped by ESIC id and name parts, so one employee's months add up into a
        ' single row. The left join keeps employees without an ESIC record, whose InsuranceNo
        ' comes back as ''. Only salary months with an ESIC deduction above zero are counted. The
        ' three '' columns give the result the same columns as the saved InsuranceDetails table.
        Dim dtInsured As New DataTable
        StrSql = "Select IsNull(B.ESICID,'') As InsuranceNo,E.FirstName+' '+IsNull(E.MiddleName,'')+' '+IsNull(E.LastName,'') As InsuredPersonName," & _
                 "Sum(IsNull(S.ActualWorkingDays,0)) As WagesDays,Sum(IsNull(S.GrossSalary,0)) As TotWagesAmt,Sum(IsNull(S.ESIC,0)) As EmpContrDeducted," & _
                 "'' As AvgDailyWages,'' As WorkStatus,'' As Remark From [Monthly Salary Details] S " & _
                 "Inner Join [EmployeeInfo] E On E.EmployeeID=S.EmployeeID " & _
                 "Left Join [Employee ESIC Details] B On B.EmployeeID=S.EmployeeID And B.DeductorAssesseeNo=@DedAssNo " & _
                 "Where S.DeductorAssesseeNo=@DedAssNo And S.FY=@FY And IsNull(S.ESIC,0)>0 And Upper(Left(S.SalMonth,3)) In (@M0,@M1,@M2,@M3,@M4,@M5) " & _
                 "Group By B.ESICID,E.FirstName,E.MiddleName,E.LastName Order By InsuredPersonName"
        Dim sqlDA As New SqlDataAdapter(StrSql, cnTpForms)
        With sqlDA.SelectCommand.Parameters
            .AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            ' FY is passed as the start year only, for example "2023", so October to March are
            ' matched under the same FY value as the first half.
            .AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            ' The six month codes of the selected period fill @M0..@M5; the array length must stay
            ' six to match the IN list.
            For m As Integer = 0 To 5
                .AddWithValue("@M" & m, strPeriodMonths(cboPeriod.SelectedIndex)(m))
            Next
        End With
        sqlDA.Fill(dtInsured)
        ' The average is computed after the fill, rounded to two places: wages 15000 over 26 days
        ' gives 576.92. Rows with zero days keep '' and avoid a division by zero.
        For Each dr As DataRow In dtInsured.Rows
            If Val(dr("WagesDays").ToString) > 0 Then dr("AvgDailyWages") = Math.Round(Val(dr("TotWagesAmt").ToString) / Val(dr("WagesDays").ToString), 2).ToString
        Next
        Return dtInsured
    End Function

    ''' <summary>
    ''' Employee's share = sum of the contributions deducted; total = employee's + employer's share;
    ''' amount paid = sum of the challans.
    ''' </summary>
    Private Sub CalculateTotals()
        ' Val reads the leading number of each cell, so blank cells, including the extra insured
        ' row, add 0.
        Dim dblEmpShare, dblPaid As Double
        For i As Integer = 0 To SprInsured_Sheet1.RowCount - 1
            dblEmpShare = dblEmpShare + Val(SprInsured_Sheet1.Cells(i, 4).Text)
        Next
        For i As Integer = 0 To SprChallan_Sheet1.RowCount - 1
            dblPaid = dblPaid + Val(SprChallan_Sheet1.Cells(i, 2).Text)
        Next
        txtEmpShare.Text = dblEmpShare.ToString
        ' For example, contributions of 112.50 and 87.50 give an employee share of 200; with an
        ' employer share of 650 the total is 850.
        txtTotalContr.Text = (dblEmpShare + Val(txtEmployerShare.Text)).ToString
        txtTotalAmtPaid.Text = dblPaid.ToString
    End Sub

    ''' <summary>
    ''' Keeps the total contribution in step as the employer share is typed.
    ''' </summary>
    Private Sub txtEmployerShare_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerShare.TextChanged
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Edits in either grid can change the employee share or the amount paid, so both grids
    ''' recompute the totals.
    ''' </summary>
    Private Sub Spr_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprInsured.Change, SprChallan.Change
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Replaces the organisation's saved return (header, challans, insured persons) in one batch.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Totals are recomputed first so the saved totals reflect the grids. The statement text
        ' then grows as one batch: three deletes by organisation, the header insert, then one
        ' insert per row. Because the deletes ignore the period, saving one period discards the
        ' organisation's return for the other.
        Dim strFrom As String = "", strTo As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            CalculateTotals()
            GetPeriod(strFrom, strTo)
            ' The command starts without text; parameters are added as rows are appended, and
            ' CommandText is assigned only once the whole batch is built.
            sqlCmdTPForms = New SqlCommand
            StrSql = "Delete From [FormNo 5] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo 5 ChallanDetails] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo 5 InsuranceDetails] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Insert Into [FormNo 5] (BrOffice,EmployerCode,EstName,EstAdd1,EstAdd2,PeriodFrom,PeriodTo,EmpShare,EmployerShare,TotalContr,TotalAmtPaid,EmployerName,EmployerAdd1,Place,Date,AssesseeNo,Designation,EmployerResAdd) " & _
                     "Values (@BrOffice,@EmployerCode,@EstName,@EstAdd1,@EstAdd2,@PeriodFrom,@PeriodTo,@EmpShare,@EmployerShare,@TotalContr,@TotalAmtPaid,@EmployerName,@EmployerAdd1,@Place,@Date,@AssesseeNo,@Designation,@EmployerResAdd)"
            With sqlCmdTPForms.Parameters
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@BrOffice", txtBrOffice.Text)
                .AddWithValue("@EmployerCode", txtEmployerCode.Text)
                .AddWithValue("@EstName", txtEstName.Text)
                .AddWithValue("@EstAdd1", txtEstAdd1.Text)
                .AddWithValue("@EstAdd2", txtEstAdd2.Text)
                .AddWithValue("@PeriodFrom", strFrom)
                .AddWithValue("@PeriodTo", strTo)
                .AddWithValue("@EmpShare", txtEmpShare.Text)
                .AddWithValue("@EmployerShare", txtEmployerShare.Text)
                .AddWithValue("@TotalContr", txtTotalContr.Text)
                .AddWithValue("@TotalAmtPaid", txtTotalAmtPaid.Text)
                .AddWithValue("@EmployerName", txtEmployerName.Text)
                .AddWithValue("@EmployerAdd1", txtEmployerAdd1.Text)
                .AddWithValue("@Place", txtPlace.Text)
                .AddWithValue("@Date", mskDate.Text)
                .AddWithValue("@Designation", txtDesignation.Text)
                .AddWithValue("@EmployerResAdd", txtEmployerResAdd.Text)
            End With
            ' Every challan row is saved, empty ones included. Parameter names carry the row
            ' index, for example @Month0..@Month5, so they stay unique within the batch. If(text,
            ' "") gives the parameter an empty string when a cell's text is Nothing.
            For i As Integer = 0 To SprChallan_Sheet1.RowCount - 1
                StrSql = StrSql & vbCrLf & "Insert Into [FormNo 5 ChallanDetails] (month,challandate,Amount,BankName,AssesseeNo) Values (@Month" & i & ",@ChallanDate" & i & ",@Amount" & i & ",@BankName" & i & ",@AssesseeNo)"
                With sqlCmdTPForms.Parameters
                    .AddWithValue("@Month" & i, If(SprChallan_Sheet1.Cells(i, 0).Text, ""))
                    .AddWithValue("@ChallanDate" & i, If(SprChallan_Sheet1.Cells(i, 1).Text, ""))
                    .AddWithValue("@Amount" & i, If(SprChallan_Sheet1.Cells(i, 2).Text, ""))
                    .AddWithValue("@BankName" & i, If(SprChallan_Sheet1.Cells(i, 3).Text, ""))
                End With
            Next
            ' Only rows with a non-blank name are inserted, so the spare blank row is skipped; the
            ' gaps this leaves in the parameter suffixes do not matter.
            For i As Integer = 0 To SprInsured_Sheet1.RowCount - 1
                If Trim(SprInsured_Sheet1.Cells(i, 1).Text) <> "" Then
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNo 5 InsuranceDetails] (InsuranceNo,InsuredPersonName,WagesDays,TotWagesAmt,EmpContrDeducted,AvgDailyWages,WorkStatus,Remark,AssesseeNo) " & _
                        "Values (@InsuranceNo" & i & ",@Name" & i & ",@Days" & i & ",@Wages" & i & ",@Contr" & i & ",@Avg" & i & ",@Status" & i & ",@Remark" & i & ",@AssesseeNo)"
                    With sqlCmdTPForms.Parameters
                        .AddWithValue("@InsuranceNo" & i, If(SprInsured_Sheet1.Cells(i, 0).Text, ""))
                        .AddWithValue("@Name" & i, SprInsured_Sheet1.Cells(i, 1).Text)
                        ' Days are stored as Short. A value above 32767 raises an overflow, which
                        ' is caught and logged, and then nothing from this batch runs.
                        .AddWithValue("@Days" & i, CShort(Val(SprInsured_Sheet1.Cells(i, 2).Text)))
                        .AddWithValue("@Wages" & i, Val(SprInsured_Sheet1.Cells(i, 3).Text).ToString)
                        .AddWithValue("@Contr" & i, Val(SprInsured_Sheet1.Cells(i, 4).Text).ToString)
                        .AddWithValue("@Avg" & i, Val(SprInsured_Sheet1.Cells(i, 5).Text).ToString)
                        ' Wages, contribution and average pass through Val, so a blank cell is
                        ' saved as "0". Work status is cut to its first three characters.
                        .AddWithValue("@Status" & i, Strings.Left(If(SprInsured_Sheet1.Cells(i, 6).Text, ""), 3))
                        .AddWithValue("@Remark" & i, If(SprInsured_Sheet1.Cells(i, 7).Text, ""))
                    End With
                End If
            Next
            ' A CommandTimeout of 0 lets the batch run without a time limit, and ExecuteNonQuery
            ' sends the whole batch in one call.
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' The label now marks the screen as matching a saved return.
            lblFiilFromSave.Visible = True
            MsgBox("Form Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes the organisation's header, challans and insured persons whatever the period, without
    ''' asking for confirmation.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            StrSql = "Delete From [FormNo 5] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo 5 ChallanDetails] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo 5 InsuranceDetails] Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' LoadForm5 runs outside the Try, so the form is refilled with computed values even when
        ' the delete failed and was logged.
        LoadForm5()
    End Sub

    ''' <summary>
    ''' Builds crForm5ESIC from the fields and the insured persons on screen. Refused, as in
    ''' frmForm1A, when the licence is not LIC_VER and the trial has expired.
    ''' </summary>
    Private Function PopulateForm5() As Boolean
        Dim strFrom As String = "", strTo As String = ""
        ' The report is refused only when the licence is not LIC_VER and the trial has expired;
        ' both callers then exit.
        If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
            MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
            Return False
        End If
        ' Totals and the period are recomputed here, so the report matches the screen even when
        ' nothing was saved.
        CalculateTotals()
        GetPeriod(strFrom, strTo)
        ' crForm5ESIC is replaced on each call and is read afterwards by the preview or print
        ' path.
        crForm5ESIC = New Form5ESIC
        SetCrText(crForm5ESIC, "txtBrOffice", txtBrOffice.Text)
        SetCrText(crForm5ESIC, "txtEmployerCode", txtEmployerCode.Text)
        SetCrText(crForm5ESIC, "txtEstName", txtEstName.Text)
        SetCrText(crForm5ESIC, "txtEstAdd1", txtEstAdd1.Text)
        SetCrText(crForm5ESIC, "txtEstAdd2", txtEstAdd2.Text)
        SetCrText(crForm5ESIC, "txtPeriodFrom", strFrom)
        SetCrText(crForm5ESIC, "txtPeriodTo", strTo)
        SetCrText(crForm5ESIC, "txtEmpShare", txtEmpShare.Text)
        SetCrText(crForm5ESIC, "txtEmployerShare", txtEmployerShare.Text)
        SetCrText(crForm5ESIC, "txtTotalContr", txtTotalContr.Text)
        SetCrText(crForm5ESIC, "txtTotalAmtPaid", txtTotalAmtPaid.Text)
        SetCrText(crForm5ESIC, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crForm5ESIC, "txtEmployerAdd1", txtEmployerAdd1.Text)
        SetCrText(crForm5ESIC, "txtEmployerResAdd", txtEmployerResAdd.Text)
        SetCrText(crForm5ESIC, "txtDesignation", txtDesignation.Text)
        SetCrText(crForm5ESIC, "txtPlace", txtPlace.Text)
        SetCrText(crForm5ESIC, "txtDate", mskDate.Text)
        ' Each challan row becomes one text object, txtChallan1 to txtChallanN for N grid rows,
        ' with its four cells joined by spaces.
        For i As Integer = 0 To SprChallan_Sheet1.RowCount - 1
            SetCrText(crForm5ESIC, "txtChallan" & (i + 1), SprChallan_Sheet1.Cells(i, 0).Text & " " & SprChallan_Sheet1.Cells(i, 1).Text & " " & SprChallan_Sheet1.Cells(i, 2).Text & " " & SprChallan_Sheet1.Cells(i, 3).Text)
        Next

        ' Report columns take the insured grid's header captions as names, and values are copied
        ' by position, so column order must match the grid.
        Dim dtInsured As New DataTable("InsuranceDetails")
        For c As Integer = 0 To SprInsured_Sheet1.ColumnCount - 1
            dtInsured.Columns.Add(SprInsured_Sheet1.ColumnHeader.Cells(0, c).Text)
        Next
        For i As Integer = 0 To SprInsured_Sheet1.RowCount - 1
            ' Rows with a blank name are left out, as on save.
            If Trim(SprInsured_Sheet1.Cells(i, 1).Text) <> "" Then
                Dim dr As DataRow = dtInsured.NewRow
                For c As Integer = 0 To SprInsured_Sheet1.ColumnCount - 1
                    dr(c) = SprInsured_Sheet1.Cells(i, c).Text
                Next
                dtInsured.Rows.Add(dr)
            End If
        Next
        ' The table is named InsuranceDetails when it is handed to the report.
        crForm5ESIC.SetDataSource(dtInsured)
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A refused report returns early, and Finally still resets the cursor.
            If Not PopulateForm5() Then Exit Sub
            ' Each preview opens a new frmRepPreview, titled with the upper-cased establishment
            ' name.
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.5 Preview For - " & UCase(txtEstName.Text)
            frmPreview.crsReportViewer.ReportSource = crForm5ESIC
            frmPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm5() Then Exit Sub
            ' The report is built before bytePrintForm is set and frmPrint is shown.
            bytePrintForm = Print_Forms.Form_5ESIC
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
