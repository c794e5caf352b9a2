Imports System.Data.SqlClient

''' <summary>
''' The person responsible for deducting the organisation's tax, its one row of [TDS Authority
''' Details]: name, designation, address, contacts and PAN, and the deductor category with the
''' government details the quarterly return writes. OK rewrites the row and hands it to the
''' organisation list, where the returns and certificates read it.
''' </summary>
Public Class frmTDSAuthorityDetails

    ' The deductor categories of the return, in the order its codes are listed (A, S, D, E, G, H, L,
    ' N, K, M, P, T, J, B, Q, F); the return file takes the category by its description.
    Private ReadOnly arrDeductorTypes() As String = {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", _
        "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", _
        "Branch / Division of Company", "Individual/HUF", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", _
        "Association of Person", "Firm"}

    ' The ministries of the return, codes 01 to 57, then Others (99); the position is what is stored.
    Private ReadOnly arrMinistries() As String = {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", _
        "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", _
        "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", _
        "Controller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", _
        "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", _
        "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", _
        "Petroleum and Natural Gas", "Planning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", _
        "Rural Development and Panchayati Raj", "Science and Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", _
        "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", _
        "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha Secretariat", "Election Commission", _
        "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", _
        "Andaman and Nicobar Islands Administration", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", _
        "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional Energy Sources", "Government of NCT of Delhi", "Others"}

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window; set here, not in Load, where Mono loads the form again and
        ' the lists filled there are listed twice.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Load applies the theme, fills the three lists, then reads this organisation's row by
    ''' intDeductorAssesseeNo and puts it into the text boxes and lists. With no row, as for a new
    ''' organisation, every field stays blank and no list item is selected, and Save then inserts
    ''' the first row. Any failure is logged, and the rest of the loading stops.
    ''' </summary>
    Private Sub frmTDSAuthorityDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            ' A label treats a single "&" as a mnemonic prefix and hides it, so each one is
            ' doubled to show the name as stored.
            lbldeductorname.Text = Replace(frmOrganisationIndex.lblOrganisationName.Text, "&", "&&")
            ' The lists are filled only here, so the position of each description is fixed by the
            ' order of the arrays above.
            cboDeductorType.Items.AddRange(arrDeductorTypes)
            cboMinistry.Items.AddRange(arrMinistries)
            ' The states by the names the return codes.
            AddState(cboPRState)

            Dim dtAuthority As New DataTable
            ' At most one row is expected per assessee, because Save deletes before inserting;
            ' only Rows(0) is read.
            Dim daAuthority As New SqlDataAdapter("Select * From [TDS Authority Details] Where DeductorAssesseeNo=@AssesseeNo", cnTpForms)
            daAuthority.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            CheckDatabaseConnection()
            daAuthority.Fill(dtAuthority)
            ' Zero rows leaves the form empty rather than raising an error.
            If dtAuthority.Rows.Count > 0 Then
                Dim drAuthority As DataRow = dtAuthority.Rows(0)
                ' The column is the text box name without its three-letter prefix, e.g. txtPRCity
                ' reads PRCity. Renaming a text box therefore changes the column it reads and
                ' writes, and a name with no matching column throws here.
                For Each txtField As TextBox In TextFields()
                    txtField.Text = drAuthority(txtField.Name.Substring(3)).ToString
                Next
                ' FindStringExact gives -1 when the stored state is not in the list, so the
                ' selection is left empty instead of failing.
                cboPRState.SelectedIndex = cboPRState.FindStringExact(drAuthority("PRState").ToString)
                cboDeductorType.SelectedIndex = cboDeductorType.FindStringExact(drAuthority("DeductorType").ToString)
                ' Ministry holds a list position, e.g. 10 selects "Finance" and 57 "Others". A
                ' non-numeric or null value fails IsNumeric, and AndAlso then skips the
                ' comparison, so only a position below the item count (58) is applied.
                If IsNumeric(drAuthority("Ministry").ToString) AndAlso drAuthority("Ministry") < cboMinistry.Items.Count Then cboMinistry.SelectedIndex = drAuthority("Ministry")
            End If
            ' Save checks the same condition and then writes nothing.
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Me.Text = Me.Text & " (Read Only)"
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmTDSAuthorityDetails_Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' The text boxes, each named "txt" and its column.
    ''' </summary>
    Private Function TextFields() As TextBox()
        ' Load and Save both walk this array, so its order is the order of the columns and
        ' parameters. A new field needs a text box here whose name without "txt" matches a column.
        Return New TextBox() {txtPersonResponsibleName, txtPersonResponsibleDesignation, txtPRPAN, txtPRFlatNo, txtPRBuilding, txtPRRoad, txtPRArea, _
                              txtPRCity, txtPRPIN, txtPRSTD, txtPRTelephoneNo, txtPRMobileNo, txtPREmail, txtPAOCode, txtPAORegistrationNo, txtDDONo, _
                              txtDDoRegistrationNo, txtMinistryOtherName}
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Exit Sub
            End If
            ' The four list-backed columns come first, and the 18 text boxes are appended below,
            ' giving 22 columns and 22 matching @-parameters.
            Dim strColumns As String = "DeductorAssesseeNo,PRState,DeductorType,Ministry"
            Dim strValues As String = "@AssesseeNo,@PRState,@DeductorType,@Ministry"
            For Each txtField As TextBox In TextFields()
                strColumns = strColumns & "," & txtField.Name.Substring(3)
                strValues = strValues & ",@" & txtField.Name.Substring(3)
            Next
            ' Both statements run as one batch, so the row is replaced whole. Any column of the
            ' table not named in strColumns is not written by the insert.
            StrSql = "Delete From [TDS Authority Details] Where DeductorAssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Insert Into [TDS Authority Details] (" & strColumns & ") Values (" & strValues & ")"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@PRState", cboPRState.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorType", cboDeductorType.Text)
            ' No selected ministry stores NULL; otherwise the position is stored, and Load turns
            ' it back into the selection.
            sqlCmdTPForms.Parameters.AddWithValue("@Ministry", IIf(cboMinistry.SelectedIndex = -1, DBNull.Value, cboMinistry.SelectedIndex))
            For Each txtField As TextBox In TextFields()
                ' Values are trimmed but not checked; an empty box stores an empty string, not
                ' NULL.
                sqlCmdTPForms.Parameters.AddWithValue("@" & txtField.Name.Substring(3), Trim(txtField.Text))
            Next
            ' A timeout of 0 lets the command wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' The organisation list reloads only after the write succeeded; an exception skips
            ' this and Close, so the form stays open with its entries.
            frmOrganisationIndex.LoadTDSAuthorityDetails()
            Me.Close()
        Catch ex As Exception
            LogError(ex.Message, "frmTDSAuthorityDetails - btnSave_Click", True)
        Finally
            ' Finally also runs on the read-only Exit Sub above, so the wait cursor is always
            ' reset.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hover and leave effects apply only when the colour theme is on.
    ''' </summary>
    Private Sub btn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover, btnCancel.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(sender)
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave, btnCancel.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
    End Sub

End Class
