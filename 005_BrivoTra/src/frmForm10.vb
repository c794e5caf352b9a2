Imports System.Data.SqlClient

''' <summary>
''' PF Form 10: the return of members leaving service during a month, the counterpart of the new
''' entrants' Form 5 (frmForm15). The return's header is a [Form No 10] row keyed by AssesseeNo, AY
''' and Month (FormSrNo is its identity) and its members are [Form No 10 Info] rows of that
''' FormSrNo. With nothing saved, the members are the employees whose leaving date falls in the
''' month. Preview and print use the Form10 report.
''' </summary>
Public Class frmForm10
    ''' <summary>
    ''' FormSrNo of the header now shown, or -1 when none is saved for the chosen AY and month;
    ''' LoadForm10 resets it, btnSave_Click sets it from the new identity, and btnDelete_Click does
    ''' nothing while it is -1.
    ''' </summary>
    Dim intFormSrNo As Long

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmForm10_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Applies the colour theme by borrowing the background images of frmAttaindenceRegForm's
        ' controls.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Centres both headings across the form's width, at fixed heights of 5 and 32.
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' The AY list holds only the organisation's current financial year, so index 0 is always
        ' that year.
        cboAY.Items.Clear()
        cboAY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        cboAY.SelectedIndex = 0
        ' Selecting the month loads the return.
        cboMonth.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Handles both combos, so a change of either reloads the return; the -1 guard stops a load
    ''' while the month is still unselected, as when cboAY is set during form load.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged, cboAY.SelectedIndexChanged
        If cboMonth.SelectedIndex = -1 Or cboAY.SelectedIndex = -1 Then Exit Sub
        LoadForm10()
    End Sub

    ''' <summary>
    ''' The month's first and last day (APR..DEC in the FY's first year, JAN..MAR in its second).
    ''' </summary>
    Private Sub GetMonthRange(ByRef dtFrom As DateTime, ByRef dtTo As DateTime)
        ' Index 0 is April; from index 9 (January) on, the month lies in the year after the one in
        ' the first four AY characters. With Y as that year, index 0 gives 3 Mod 12 + 1 = 4
        ' (April, Y), index 8 gives 11 + 1 = 12 (December, Y), and index 9 gives 12 Mod 12 + 1 = 1
        ' (January, Y + 1).
        Dim intYear As Integer = Val(Strings.Left(cboAY.Text, 4)) + IIf(cboMonth.SelectedIndex >= 9, 1, 0)
        Dim intMonth As Integer = (cboMonth.SelectedIndex + 3) Mod 12 + 1
        dtFrom = New DateTime(intYear, intMonth, 1)
        ' dtTo is midnight of the last day, which still matches because Convert style 103 yields
        ' midnight dates; February gets 28 or 29 from DaysInMonth.
        dtTo = New DateTime(intYear, intMonth, DateTime.DaysInMonth(intYear, intMonth))
    End Sub

    ''' <summary>
    ''' Fills the establishment fields from the organisation index and then overrides them with a
    ''' saved header if one exists; the member grid comes either from the saved rows or from the
    ''' employees leaving in the month.
    ''' </summary>
    Private Sub LoadForm10()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With no saved header found, the return stays -1, so the next save inserts rather
            ' than updates.
            intFormSrNo = -1
            lblFiilFromSave.Visible = False
            ' A blank middle name leaves two spaces between the first and last names.
            txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEstablishmentAddr.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            ' Only EstablishmentAddr is saved and restored; the second and third address lines
            ' always come from the organisation index.
            txtEstablishmentAddr2.Text = frmOrganisationIndex.txtAddress3.Text & "," & frmOrganisationIndex.txtAddress4.Text
            txtEstablishmentAdrr3.Text = frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text
            ' The codes are emptied first so that the previous month's codes do not remain if the
            ' fill leaves them unset.
            txtCodeNo.Text = "" : txtGroupCode.Text = "" : FillPFStateBranchesAndCodes(New ComboBox, Nothing, txtCodeNo, txtGroupCode, "frmForm10")
            mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")

            ' AY is stored as only the first four characters of the year text, and Month as the
            ' combo's text.
            StrSql = "Select * From [Form No 10] Where AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(cboAY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first matching header is read.
            If sqlReaderTPForms.Read Then
                intFormSrNo = sqlReaderTPForms("FormSrNo")
                txtEstablishmentName.Text = sqlReaderTPForms("EstablishmentName").ToString
                txtEstablishmentAddr.Text = sqlReaderTPForms("EstablishmentAddr").ToString
                txtCodeNo.Text = sqlReaderTPForms("CodeNo").ToString
                txtGroupCode.Text = sqlReaderTPForms("GroupCode").ToString
                mskVerificationDate.Text = sqlReaderTPForms("VerificationDate").ToString
                lblFiilFromSave.Visible = True
            End If
            ' The reader is closed before the adapter runs, because the shared connection cannot
            ' serve the adapter while a reader is still open on it.
            sqlReaderTPForms.Close()

            Dim dtMembers As New DataTable
            Dim sqlDA As SqlDataAdapter
            If intFormSrNo <> -1 Then
                sqlDA = New SqlDataAdapter("Select AccountNo,EmployeeName,FatherName,LeavingDate,ReasonForLeaving,Remarks From [Form No 10 Info] Where FormSrNo=@FormSrNo Order By SrNo", cnTpForms)
                sqlDA.SelectCommand.Parameters.AddWithValue("@FormSrNo", intFormSrNo)
            Else
                ' Employees whose leaving date (dd/MM/yyyy) falls in the month; blank and mask-only
                ' dates are skipped before the conversion.
                Dim dtFrom, dtTo As DateTime
                GetMonthRange(dtFrom, dtTo)
                ' The left join gives employees without PF details an empty account number;
                ' because it takes distinct account/employee pairs, an employee with two account
                ' numbers is listed twice. Reason and remarks start blank for the user to fill in.
                ' Both queries return the same six columns in the same order, so one grid loop
                ' serves either source.
                sqlDA = New SqlDataAdapter("Select IsNull(B.PFAccountNo,'') As AccountNo,A.FirstName+' '+IsNull(A.MiddleName,'')+' '+IsNull(A.LastName,'') As EmployeeName," & _
                    "IsNull(A.FatherName,'') As FatherName,A.LeavingDate,'' As ReasonForLeaving,'' As Remarks From [EmployeeInfo] A " & _
                    "Left Join (Select Distinct PFAccountNo,EmployeeID As PFID From [Employee PFVPF Details] Where DeductorAssesseeNo=@AssesseeNo) B On A.EmployeeID=B.PFID " & _
                    "Where A.DeductorID=@DeductorId And A.LeavingDate Is Not Null And LTrim(RTrim(Replace(A.LeavingDate,'/',''))) <> '' " & _
                    "And Convert(DateTime,A.LeavingDate,103) Between @FromDate And @ToDate Order By A.FirstName,A.MiddleName,A.LastName", cnTpForms)
                sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                sqlDA.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlDA.SelectCommand.Parameters.AddWithValue("@FromDate", dtFrom)
                sqlDA.SelectCommand.Parameters.AddWithValue("@ToDate", dtTo)
            End If
            sqlDA.Fill(dtMembers)
            ' One spare empty row is added beyond the data for entering another member.
            sprEmpInfo_Sheet1.RowCount = dtMembers.Rows.Count + 1
            ' Clears every row's content, so the previous month's text does not remain in the
            ' grid.
            sprEmpInfo_Sheet1.ClearRange(0, 0, sprEmpInfo_Sheet1.RowCount, sprEmpInfo_Sheet1.ColumnCount, True)
            For i As Integer = 0 To dtMembers.Rows.Count - 1
                ' Columns 0 to 5 are account number, name, father's name, leaving date, reason and
                ' remarks; btnSave_Click and PopulateForm10 read the same indexes.
                For c As Integer = 0 To 5
                    sprEmpInfo_Sheet1.Cells(i, c).Text = dtMembers.Rows(i)(c).ToString
                Next
            Next
        Catch ex As Exception
            ' On failure the error is logged and the form keeps whatever was filled so far.
            LogError(ex.Message, "LoadForm10", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            ' Closes the reader here as well, in case the exception came before it was closed
            ' above.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the header (taking its identity as FormSrNo) or updates it, then replaces the
    ''' member rows; rows without a name are skipped.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' All parameters go on one command: the header values first, then one set per member row,
        ' so the member batch can reuse @AssesseeNo, @AY, @Month and @FormSrNo.
        Try
            Me.Cursor = Cursors.WaitCursor
            sqlCmdTPForms = New SqlCommand("", cnTpForms)
            With sqlCmdTPForms.Parameters
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@AY", Strings.Left(cboAY.Text, 4))
                .AddWithValue("@Month", cboMonth.Text)
                .AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
                .AddWithValue("@EstablishmentAddr", txtEstablishmentAddr.Text)
                .AddWithValue("@CodeNo", txtCodeNo.Text)
                .AddWithValue("@GroupCode", txtGroupCode.Text)
                .AddWithValue("@VerificationDate", mskVerificationDate.Text)
                ' @FormSrNo is added even when it is -1, so it already exists when the insert
                ' below replaces its value.
                .AddWithValue("@FormSrNo", intFormSrNo)
            End With
            If intFormSrNo = -1 Then
                ' The insert and Scope_Identity run in one batch, so ExecuteScalar returns the new
                ' header's identity.
                sqlCmdTPForms.CommandText = "Insert Into [Form No 10] (AssesseeNo,AY,Month,EstablishmentName,EstablishmentAddr,CodeNo,GroupCode,VerificationDate) " & _
                    "Values (@AssesseeNo,@AY,@Month,@EstablishmentName,@EstablishmentAddr,@CodeNo,@GroupCode,@VerificationDate)" & vbCrLf & "Select Scope_Identity()"
                intFormSrNo = CLng(sqlCmdTPForms.ExecuteScalar)
                ' Member inserts must reference the new header, so the parameter takes the new
                ' identity.
                sqlCmdTPForms.Parameters("@FormSrNo").Value = intFormSrNo
            Else
                sqlCmdTPForms.CommandText = "Update [Form No 10] Set EstablishmentName=@EstablishmentName,EstablishmentAddr=@EstablishmentAddr,CodeNo=@CodeNo,GroupCode=@GroupCode,VerificationDate=@VerificationDate Where FormSrNo=@FormSrNo"
                sqlCmdTPForms.ExecuteNonQuery()
            End If

            ' The batch starts by deleting all member rows of the header, so each save replaces
            ' the member list as a whole.
            StrSql = "Delete From [Form No 10 Info] Where FormSrNo=@FormSrNo"
            Dim intSrNo As Integer
            For i As Integer = 0 To sprEmpInfo_Sheet1.RowCount - 1
                ' A row counts only if its name cell is not blank. SrNo is renumbered without
                ' gaps, while parameter names use the grid index: with grid rows 0 and 2 filled,
                ' they get SrNo 1 and 2 and parameters @AccountNo0 and @AccountNo2.
                If Trim(sprEmpInfo_Sheet1.Cells(i, 1).Text) <> "" Then
                    intSrNo += 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Form No 10 Info] (AssesseeNo,AY,Month,SrNo,AccountNo,EmployeeName,FatherName,LeavingDate,ReasonForLeaving,Remarks,FormSrNo) " & _
                        "Values (@AssesseeNo,@AY,@Month," & intSrNo & ",@AccountNo" & i & ",@EmployeeName" & i & ",@FatherName" & i & ",@LeavingDate" & i & ",@Reason" & i & ",@Remarks" & i & ",@FormSrNo)"
                    With sqlCmdTPForms.Parameters
                        ' If(…, "") turns a Nothing cell text into an empty string.
                        .AddWithValue("@AccountNo" & i, If(sprEmpInfo_Sheet1.Cells(i, 0).Text, ""))
                        .AddWithValue("@EmployeeName" & i, sprEmpInfo_Sheet1.Cells(i, 1).Text)
                        .AddWithValue("@FatherName" & i, If(sprEmpInfo_Sheet1.Cells(i, 2).Text, ""))
                        .AddWithValue("@LeavingDate" & i, If(sprEmpInfo_Sheet1.Cells(i, 3).Text, ""))
                        .AddWithValue("@Reason" & i, If(sprEmpInfo_Sheet1.Cells(i, 4).Text, ""))
                        .AddWithValue("@Remarks" & i, If(sprEmpInfo_Sheet1.Cells(i, 5).Text, ""))
                    End With
                End If
            Next
            sqlCmdTPForms.CommandText = StrSql
            ' A timeout of 0 lets the batch run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' Only the member delete and inserts run inside this transaction; the header insert or
            ' update above has already run without it.
            Dim trnRows As SqlTransaction = cnTpForms.BeginTransaction()
            Try
                sqlCmdTPForms.Transaction = trnRows
                sqlCmdTPForms.ExecuteNonQuery()
                trnRows.Commit()
            Catch
                trnRows.Rollback()
                ' Rethrows so the outer handler logs the failure and no "saved" message is shown.
                Throw
            End Try
            lblFiilFromSave.Visible = True
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If intFormSrNo = -1 Then Exit Sub
        Try
            ' Member rows are deleted before their header in one batch.
            StrSql = "Delete From [Form No 10 Info] Where FormSrNo=@FormSrNo" & vbCrLf & "Delete From [Form No 10] Where FormSrNo=@FormSrNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", intFormSrNo)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' Runs whether or not the delete succeeded; with the header gone, the reload finds none
        ' and falls back to the employees leaving in the month.
        LoadForm10()
    End Sub

    ''' <summary>
    ''' Builds crForm10: the header text objects as frmForm15 sets them for Form 5, and the members
    ''' on screen as its data.
    ''' </summary>
    Private Sub PopulateForm10()
        ' crForm10 is shared with the print path, which reads it after this builds it.
        crForm10 = New Form10
        SetCrText(crForm10, "txtEstablishmentName", txtEstablishmentName.Text)
        SetCrText(crForm10, "txtEstablishmentaddr1", txtEstablishmentAddr.Text)
        SetCrText(crForm10, "txtEstablishmentAddr2", txtEstablishmentAddr2.Text)
        SetCrText(crForm10, "txtEstablishmentAddr3", txtEstablishmentAdrr3.Text)
        SetCrText(crForm10, "txtCode", UCase(txtCodeNo.Text))
        SetCrText(crForm10, "txtGroupCode", UCase(txtGroupCode.Text))
        ' The date object is set only when the verification text is a valid date; otherwise the
        ' report keeps its designed text.
        If IsDate(mskVerificationDate.Text) Then SetCrText(crForm10, "txtDate", mskVerificationDate.Text)
        SetCrText(crForm10, "txtMonth", UCase(cboMonth.Text))
        SetCrText(crForm10, "txtYear", Strings.Left(cboAY.Text, 4))

        ' The table's columns are named after the grid's header texts, so the report's fields must
        ' match those headers.
        Dim dtMembers As New DataTable("Members")
        For c As Integer = 0 To sprEmpInfo_Sheet1.ColumnCount - 1
            dtMembers.Columns.Add(sprEmpInfo_Sheet1.ColumnHeader.Cells(0, c).Text)
        Next
        For i As Integer = 0 To sprEmpInfo_Sheet1.RowCount - 1
            ' Uses the same non-blank-name rule as the save, so the printed members are the rows
            ' that saving would keep, including unsaved edits.
            If Trim(sprEmpInfo_Sheet1.Cells(i, 1).Text) <> "" Then
                Dim dr As DataRow = dtMembers.NewRow
                For c As Integer = 0 To sprEmpInfo_Sheet1.ColumnCount - 1
                    dr(c) = sprEmpInfo_Sheet1.Cells(i, c).Text
                Next
                dtMembers.Rows.Add(dr)
            End If
        Next
        crForm10.SetDataSource(dtMembers)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The report is built from what is on screen, not from the database.
            PopulateForm10()
            Dim frmRepPrv As New frmRepPreview
            frmRepPrv.Text = "Form No. 10 Preview For - " & UCase(txtEstablishmentName.Text)
            frmRepPrv.crsReportViewer.ReportSource = crForm10
            frmRepPrv.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            PopulateForm10()
            ' bytePrintForm tells frmPrint which report to print, so it is set before that form is
            ' shown.
            bytePrintForm = Print_Forms.Form_10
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
