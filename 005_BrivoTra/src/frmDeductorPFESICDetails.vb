Imports System.Data.SqlClient

''' <summary>
''' The organisation's own PF and ESIC registration: the rows of [Deductor PF Details] and
''' [Establishment ESIC Details] that have no state (the ones the PF / ESIC forms, the salary and the
''' returns read when the details are not kept state-wise). OK rewrites both rows and hands them to
''' the organisation list, where the other screens read them.
''' </summary>
Public Class frmDeductorPFESICDetails

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window; set here, not in Load, where Mono loads the form again.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Applies the theme images taken from frmAttaindenceRegForm's buttons, shows the
    ''' organisation's name, then fills the fields from the two stateless rows. A field whose row is
    ''' not found keeps the value the designer gave it.
    ''' </summary>
    Private Sub frmDeductorPFESICDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized
            If blnApplyColorTheme Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Me.BackgroundImageLayout = ImageLayout.Stretch
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Panel1.BackgroundImageLayout = ImageLayout.Stretch
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Each "&" is doubled so the label shows it as typed. Otherwise WinForms reads it as
            ' an access-key marker, and "Rao & Sons" would show with an underlined space instead
            ' of the ampersand.
            lbldeductorname.Text = Replace(frmOrganisationIndex.lblOrganisationName.Text, "&", "&&")

            ' Only the row whose PFState is Null is read. State-wise rows of the same organisation
            ' are neither shown nor touched here.
            Dim drPF As DataRow = OrganisationRow("Select * From [Deductor PF Details] Where DeductorAssesseeNo=@AssesseeNo And PFState Is Null")
            If Not drPF Is Nothing Then
                ' ToString turns a DBNull column into an empty string, so a missing value empties
                ' the box instead of raising an error.
                txtCodeNo.Text = drPF("CodeNo").ToString
                txtPFRegistrationNo.Text = drPF("PFRegistrationNo").ToString
                txtGroupCode.Text = drPF("GroupCode").ToString
                mskPFRegistrationDate.Text = drPF("PFRegistrationDate").ToString
                txtPFContributionRate.Text = drPF("PFContributionRate").ToString
                ' Trim drops any spaces around the stored text before it is shown.
                txtPFEXTN.Text = drPF("PFEXTN").ToString.Trim
                txtPFVOLPEN.Text = drPF("PFVOLPEN").ToString.Trim
            End If
            Dim drESIC As DataRow = OrganisationRow("Select * From [Establishment ESIC Details] Where DeductorAssesseeNo=@AssesseeNo And ESICState Is Null")
            If Not drESIC Is Nothing Then
                mskESICRegDate.Text = drESIC("ESICRegDate").ToString
                txtESICEmployerContributionRate.Text = drESIC("ESICEmployerContributionRate").ToString
                txtESICEmployeeContributionRate.Text = drESIC("ESICEmployeeContributionRate").ToString
            End If
            ' Only the title shows the read-only state, and the fields stay editable.
            ' btnSave_Click checks the same condition and leaves without writing.
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Me.Text = Me.Text & " (Read Only)"
            End If
        Catch ex As Exception
            ' A failure part way through is logged and the form stays open with whichever fields
            ' were already filled.
            LogError(ex.Message, "frmDeductorPFESICDetails_Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' The first row the query gives for the selected organisation (@AssesseeNo), or Nothing.
    ''' </summary>
    Private Function OrganisationRow(ByVal strQuery As String) As DataRow
        ' A fresh table is filled on each call. The query must use the parameter name @AssesseeNo,
        ' because that is the only parameter bound here, and its value is intDeductorAssesseeNo.
        Dim dtRows As New DataTable
        Dim daRows As New SqlDataAdapter(strQuery, cnTpForms)
        daRows.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        CheckDatabaseConnection()
        daRows.Fill(dtRows)
        ' When several rows match, the first one the server returns is used. The query sets no
        ' order.
        If dtRows.Rows.Count = 0 Then Return Nothing
        Return dtRows.Rows(0)
    End Function

    ''' <summary>
    ''' A date the readers can take (dd/MM/yyyy), a rate as a number; anything else is stored empty,
    ''' which the readers take as "no date" and their default rate.
    ''' </summary>
    Private Function DateValueOf(ByVal mskDate As MaskedTextBox) As Object
        ' MaskCompleted needs every required mask position filled, and IsDate then checks that the
        ' text forms a real date. So a complete mask holding an impossible day, such as the 31st
        ' of February, is stored as DBNull. The date is passed as text and converted by the
        ' server.
        If mskDate.MaskCompleted AndAlso IsDate(mskDate.Text) Then Return mskDate.Text
        Return DBNull.Value
    End Function

    Private Function RateOf(ByVal txtRate As TextBox) As Object
        ' IsNumeric guards CDbl. For example "12.5" is stored as 12.5, while "" or "abc" is stored
        ' as DBNull instead of raising a conversion error.
        If IsNumeric(txtRate.Text) Then Return CDbl(txtRate.Text)
        Return DBNull.Value
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub inside the Try still runs the Finally block, so the wait cursor is reset on
            ' this path too.
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Exit Sub
            End If
            ' One batch deletes and then inserts each stateless row. After it runs without error
            ' there is exactly one row with a Null state in each table, whether or not one existed
            ' before. Rows that have a state are not matched by either Delete.
            StrSql = "Delete From [Deductor PF Details] Where DeductorAssesseeNo=@AssesseeNo And PFState Is Null" & vbCrLf & _
                     "Insert Into [Deductor PF Details] (DeductorAssesseeNo,CodeNo,PFRegistrationNo,GroupCode,PFRegistrationDate,PFContributionRate,PFEXTN,PFVOLPEN) " & _
                     "Values (@AssesseeNo,@CodeNo,@PFRegistrationNo,@GroupCode,@PFRegistrationDate,@PFContributionRate,@PFEXTN,@PFVOLPEN)" & vbCrLf & _
                     "Delete From [Establishment ESIC Details] Where DeductorAssesseeNo=@AssesseeNo And ESICState Is Null" & vbCrLf & _
                     "Insert Into [Establishment ESIC Details] (DeductorAssesseeNo,ESICRegDate,ESICEmployerContributionRate,ESICEmployeeContributionRate) " & _
                     "Values (@AssesseeNo,@ESICRegDate,@ESICEmployerContributionRate,@ESICEmployeeContributionRate)"
            CheckDatabaseConnection()
            ' sqlCmdTPForms and StrSql are shared fields, and the Finally block clears both once
            ' the batch has run.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            With sqlCmdTPForms.Parameters
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@CodeNo", Trim(txtCodeNo.Text))
                .AddWithValue("@PFRegistrationNo", Trim(txtPFRegistrationNo.Text))
                .AddWithValue("@GroupCode", Trim(txtGroupCode.Text))
                .AddWithValue("@PFRegistrationDate", DateValueOf(mskPFRegistrationDate))
                .AddWithValue("@PFContributionRate", RateOf(txtPFContributionRate))
                .AddWithValue("@PFEXTN", Trim(txtPFEXTN.Text))
                .AddWithValue("@PFVOLPEN", Trim(txtPFVOLPEN.Text))
                .AddWithValue("@ESICRegDate", DateValueOf(mskESICRegDate))
                .AddWithValue("@ESICEmployerContributionRate", RateOf(txtESICEmployerContributionRate))
                .AddWithValue("@ESICEmployeeContributionRate", RateOf(txtESICEmployeeContributionRate))
            End With
            ' A CommandTimeout of 0 lets the batch run with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' The organisation list is reloaded only after ExecuteNonQuery returns. On an
            ' exception this step and Close are skipped, so the form stays open with its values.
            frmOrganisationIndex.LoadPFESICMaster()
            Me.Close()
        Catch ex As Exception
            LogError(ex.Message, "frmDeductorPFESICDetails - btnSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The hover and leave effects go through frmAttaindenceRegForm, and only when the colour theme
    ''' is on, matching the images set in Load.
    ''' </summary>
    Private Sub btn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover, btnCancel.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(sender)
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave, btnCancel.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
    End Sub

End Class
