' Lets the user pick an employee of the current deductor and fill in gratuity details. It keeps
' one saved record per deductor and employee in the FormL table, and copies the field values into
' a FormL report for preview or printing. On load, both name combo boxes are bound to one employee
' DataTable. Picking a name fills the address, place and service period, then LoadFormL overlays
' any saved record. SaveFormL replaces that record inside a transaction, and the save button
' reloads it only when that succeeded. Preview and print each create a new report, point crFormL
' at it and then call PopulateFormL, which writes into whatever crFormL holds.
Imports System.Data.SqlClient

Public Class frmFormL

    ''' <summary>
    ''' Report being filled; PopulateFormL writes into whatever object this points at, so the
    ''' preview and print handlers set it before calling it.
    ''' </summary>
    Dim crFormL As FormL
    ''' <summary>
    ''' Set by SaveFormL when the transaction fails, so btnSave_Click skips the reload and the
    ''' user's unsaved entries stay on screen.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim frmPrev As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        frmPrev.Text = "Form-L Preview - " & Me.cboApplicantName.Text

        crFormL = Nothing
        ' A new report object per click gives each preview window its own report, so a later
        ' preview does not refill one already open.
        crFormL = New FormL
        PopulateFormL()
        frmPrev.crsReportViewer.ReportSource = crFormL
        frmPrev.Show()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PopulateFormL()
        Dim strNumber As String

        SetCrText(crFormL, "txtApplicantName", Me.cboApplicantName.Text)
        SetCrText(crFormL, "txtApplicantAddress", Me.txtApplicantAddress.Text)

        ' Amounts get the " /-" suffix even when the box is empty, so an empty amount prints as "
        ' /-".
        SetCrText(crFormL, "txtGratuityPayment", Me.txtGratuityPayment.Text & " /-")

        ' The gratuity text must convert to a non-negative whole number. Empty text, letters or a
        ' minus sign leave the words line blank.
        Try
            ' CLng narrows the unsigned value, so a figure above the Long range is also caught as
            ' an overflow. With "25000" the words line is AmtToWords(25000) followed by " Only";
            ' on failure it reads just " Only".
            strNumber = AmtToWords(CLng(CULng(Me.txtGratuityPayment.Text)))
        Catch ex As InvalidCastException
            strNumber = ""
        Catch ex As OverflowException
            strNumber = ""
        End Try
        SetCrText(crFormL, "txtRupees", strNumber & " Only")

        SetCrText(crFormL, "txtNominationMadeBy", Me.cboEmployeeName.Text)
        SetCrText(crFormL, "txtNominationMadeOn", Me.txtNominationMadeOn.Text)
        SetCrText(crFormL, "txtNomineeRecorded", Me.txtNomineeRecorded.Text)
        SetCrText(crFormL, "txtLegalHeirOf", Me.txtLegalHeirOf.Text)
        SetCrText(crFormL, "txtEmployeeOf", Me.txtEmployeeOf.Text)

        SetCrText(crFormL, "txtCallAtPlace", Me.txtCallAtPlace.Text)
        SetCrText(crFormL, "txtCallOnDate", Me.txtCallOnDate.Text)
        SetCrText(crFormL, "txtCallAtTime", Me.txtCallAtTime.Text)
        SetCrText(crFormL, "txtPostalMoneyOrderSentBy1", Me.txtPostalMoneyOrderSentBy1.Text)

        ' Years and months print as typed, or as filled from the service period in
        ' cboEmployeeName_TextChanged.
        SetCrText(crFormL, "txtTotalYears", Me.cboYears.Text)
        SetCrText(crFormL, "txtTotalMonths", Me.cboMonths.Text)

        SetCrText(crFormL, "txtWagesLastDrawn", Me.txtWagesLastDrawn.Text & " /-")
        SetCrText(crFormL, "txtGratuityPayableProportion", Me.txtGratuityPayableProportion.Text)
        SetCrText(crFormL, "txtAmountPayable", Me.txtAmountPayable.Text & " /-")

        SetCrText(crFormL, "txtPlace", Me.txtPlace.Text)
        SetCrText(crFormL, "txtDate", Me.txtDate.Text)
    End Sub

    Private Sub frmFormL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres each heading label horizontally: with a form 800 wide and a label 200 wide, x =
        ' 400 - 100 = 300. The division gives a Double, which is converted to Integer for Point.
        Label2.Location = New Point((Me.Width / 2) - (Label2.Width / 2), 5)
        Label1.Location = New Point((Me.Width / 2) - (Label1.Width / 2), 35)
        lblFiilFromSave.Location = New Point((Me.Width / 2) - (lblFiilFromSave.Width / 2), 59)

        ' The themed look reuses images from controls on another form instead of loading its own.
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

        End If

        ' The date and calling date default to today as day/month/year text, which is also how
        ' they are saved and printed.
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")

        Dim adpEmployeeName As New SqlDataAdapter
        Dim dstEmployeeName As New DataSet
        Dim dtbEmployeeName As New DataTable

        ' Columns are read by position elsewhere: 0 full name, 1 address, 2 EmployeeId, 3 City, 4
        ' JoinDate, 5 LeavingDate, so reordering them breaks those lookups. Under SQL Server's
        ' default null handling, a NULL in any address part makes the whole address NULL, which
        ' the selection handler turns into an empty string.
        StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,''),Address1+' '+Address2+' '+Address3+' '+City+' '+State,EmployeeId,City,JoinDate,LeavingDate From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"
        adpEmployeeName = New SqlDataAdapter(StrSql, cnTpForms)
        adpEmployeeName.Fill(dstEmployeeName, "EmpList")

        dtbEmployeeName = dstEmployeeName.Tables(0)
        ' Both combo boxes share this one DataTable on the same form, so WinForms gives them one
        ' currency manager and selecting a row in either moves the other. The handlers below rely
        ' on this when they read one box's SelectedIndex to reach the other's row.
        cboEmployeeName.DataSource = dtbEmployeeName
        cboEmployeeName.DisplayMember = dtbEmployeeName.Columns(0).ColumnName

        cboApplicantName.DataSource = dtbEmployeeName
        cboApplicantName.DisplayMember = dtbEmployeeName.Columns(0).ColumnName

        ' Column 2 is EmployeeId. When the query returns no rows, SelectedIndex is -1 and the
        ' lookup is skipped.
        If cboApplicantName.SelectedIndex <> -1 Then
            intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(2)
        End If

        ' The calling place defaults to the city shown on the organisation form.
        txtCallAtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtCallOnDate.Text = Format(Date.Today, "dd/MM/yyyy")

    End Sub
    ''' <summary>
    ''' Fills the screen from the saved FormL row for one deductor and employee and shows
    ''' lblFiilFromSave when a row exists. Otherwise it clears the entry fields. SaveFormL deletes
    ''' before inserting, so normally at most one row matches; if several did, the last one read
    ''' would win.
    ''' </summary>
    Private Sub LoadFormL(ByVal intEmpID As Integer, ByVal intDedID As Integer)

        Try

            StrSql = "SELECT * FROM  dbo.[FormL] WHERE DeductorID=" & intDedID.ToString & " AND EmployeeID=" & intEmpID.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed first because, without multiple active result sets, a
            ' connection can hold only one open reader.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()


            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read
                    'First Fill The Data To The Control
                    intFormLAssesseeNo = sqlReaderTPForms.Item("EmployeeID")
                    ' The applicant name is set before the other fields. If this raises
                    ' cboApplicantName_TextChanged with a list item selected, its ClearFields runs
                    ' now rather than wiping the values filled below.
                    Me.cboApplicantName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ApplicantName")), "", sqlReaderTPForms.Item("ApplicantName"))
                    Me.txtApplicantAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ApplicantAddress")), "", sqlReaderTPForms.Item("ApplicantAddress"))
                    Me.txtGratuityPayment.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GratuityAmount")), "", sqlReaderTPForms.Item("GratuityAmount"))
                    Me.cboEmployeeName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NominationMadeBy")), "", sqlReaderTPForms.Item("NominationMadeBy"))
                    Me.txtNominationMadeOn.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeMadeDate")), "", sqlReaderTPForms.Item("NomineeMadeDate"))
                    Me.txtNomineeRecorded.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NomineeRecordedIn")), "", sqlReaderTPForms.Item("NomineeRecordedIn"))
                    Me.txtLegalHeirOf.Text = IIf(IsDBNull(sqlReaderTPForms.Item("LegalHeirOf")), "", sqlReaderTPForms.Item("LegalHeirOf"))
                    Me.txtEmployeeOf.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeOf")), "", sqlReaderTPForms.Item("EmployeeOf"))

                    Me.txtCallAtPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CallingPlace")), "", sqlReaderTPForms.Item("CallingPlace"))
                    Me.txtCallOnDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CallingDate")), "", sqlReaderTPForms.Item("CallingDate"))
                    Me.txtCallAtTime.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CallingTime")), "", sqlReaderTPForms.Item("CallingTime"))

                    Me.txtPostalMoneyOrderSentBy1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PostalMoneyOrderBy")), "", sqlReaderTPForms.Item("PostalMoneyOrderBy"))
                    Me.cboYears.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalYears")), "", sqlReaderTPForms.Item("TotalYears"))
                    Me.cboMonths.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalMonths")), "", sqlReaderTPForms.Item("TotalMonths"))
                    Me.txtWagesLastDrawn.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalWages")), "", sqlReaderTPForms.Item("TotalWages"))
                    Me.txtGratuityPayableProportion.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GratuityPayableProportion")), "", sqlReaderTPForms.Item("GratuityPayableProportion"))
                    Me.txtAmountPayable.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmountPayable")), "", sqlReaderTPForms.Item("AmountPayable"))

                    lblFiilFromSave.Visible = True
                Loop

            Else
                ' With no saved row, ClearFields blanks only the entry fields. The name, address,
                ' calling place and date, years, months and place keep the values from the
                ' employee selection.
                lblFiilFromSave.Visible = False
                ClearFields()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            sqlReaderTPForms.Close()
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveFormL()
        ' Reloading after a good save shows the stored values and the saved-data label.
        If Not blnSaveFailed Then LoadFormL(intEmployeeId, intDeductorId)
    End Sub

    ''' <summary>
    ''' Replaces the record for the current deductor and employee. The delete and insert run in one
    ''' transaction, so a failure in either leaves the previous row in place. Every value, the IDs
    ''' included, is sent as a text parameter.
    ''' </summary>
    Private Sub SaveFormL()

        Dim sqlCmd As SqlCommand
        Dim sqlTran As SqlTransaction = Nothing
        blnSaveFailed = False

        Try
            Me.Cursor = Cursors.WaitCursor
            sqlTran = cnTpForms.BeginTransaction()
            'First Clear the Old Data
            StrSql = "DELETE FROM dbo.[FormL] " & _
                     "WHERE DeductorID=" & intDeductorId.ToString & _
                     " AND EmployeeID=" & intEmployeeId.ToString & ""
            sqlCmd = New SqlCommand(StrSql, cnTpForms, sqlTran)
            ' A delete that matches nothing is fine; the insert below then creates the first row.
            sqlCmd.ExecuteReader.Close()

            'Insert Data To Table
            StrSql = "INSERT INTO dbo.[FormL] (ApplicantName,ApplicantAddress,GratuityAmount,NominationMadeBy,NomineeMadeDate,NomineeRecordedIn,LegalHeirOf,EmployeeOf,CallingPlace,CallingDate," & _
                     "CallingTime,PostalMoneyOrderBy,TotalYears,TotalMonths,TotalWages,GratuityPayableProportion,AmountPayable,EmployeeID,DeductorID) " & _
                     " VALUES (@ApplicantName, @ApplicantAddress, @GratuityAmount, @NominationMadeBy, @NomineeMadeDate, @NomineeRecordedIn, @LegalHeirOf, @EmployeeOf, @CallingPlace, " & _
                     "@CallingDate, @CallingTime, @PostalMoneyOrderBy, @TotalYears, @TotalMonths, @TotalWages, @GratuityPayableProportion, @AmountPayable, @EmployeeID, @DeductorID)"

            sqlCmd = New SqlCommand(StrSql, cnTpForms, sqlTran)
            sqlCmd.Parameters.AddWithValue("@ApplicantName", Me.cboApplicantName.Text)
            sqlCmd.Parameters.AddWithValue("@ApplicantAddress", Me.txtApplicantAddress.Text)
            sqlCmd.Parameters.AddWithValue("@GratuityAmount", Me.txtGratuityPayment.Text)
            sqlCmd.Parameters.AddWithValue("@NominationMadeBy", Me.cboEmployeeName.Text)
            sqlCmd.Parameters.AddWithValue("@NomineeMadeDate", Me.txtNominationMadeOn.Text)
            sqlCmd.Parameters.AddWithValue("@NomineeRecordedIn", Me.txtNomineeRecorded.Text)
            sqlCmd.Parameters.AddWithValue("@LegalHeirOf", Me.txtLegalHeirOf.Text)
            sqlCmd.Parameters.AddWithValue("@EmployeeOf", Me.txtEmployeeOf.Text)
            sqlCmd.Parameters.AddWithValue("@CallingPlace", Me.txtCallAtPlace.Text)
            sqlCmd.Parameters.AddWithValue("@CallingDate", Me.txtCallOnDate.Text)
            sqlCmd.Parameters.AddWithValue("@CallingTime", Me.txtCallAtTime.Text)
            sqlCmd.Parameters.AddWithValue("@PostalMoneyOrderBy", Me.txtPostalMoneyOrderSentBy1.Text)
            sqlCmd.Parameters.AddWithValue("@TotalYears", Me.cboYears.Text)
            sqlCmd.Parameters.AddWithValue("@TotalMonths", Me.cboMonths.Text)
            sqlCmd.Parameters.AddWithValue("@TotalWages", Me.txtWagesLastDrawn.Text)
            sqlCmd.Parameters.AddWithValue("@GratuityPayableProportion", Me.txtGratuityPayableProportion.Text)
            sqlCmd.Parameters.AddWithValue("@AmountPayable", Me.txtAmountPayable.Text)
            sqlCmd.Parameters.AddWithValue("@EmployeeID", intEmployeeId.ToString)
            sqlCmd.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            sqlCmd.ExecuteNonQuery()
            sqlTran.Commit()
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            blnSaveFailed = True
            ' After a commit or rollback the transaction's Connection is Nothing, so this rolls
            ' back only a transaction still open. sqlTran stays Nothing if BeginTransaction itself
            ' failed.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            sqlReaderTPForms.Close()
        End Try


    End Sub
    Private Sub cboApplicantName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplicantName.TextChanged
        ' Runs only while an item is selected. It clears the entry fields and takes the ID from
        ' column 2 of the selected row; save, load and delete all use that ID.
        If Me.cboApplicantName.SelectedIndex <> -1 Then
            Call ClearFields()
            intEmployeeId = cboApplicantName.Items(cboApplicantName.SelectedIndex)(2)
        End If
    End Sub

    ''' <summary>
    ''' Blanks the amounts, payment and nomination details, but not the applicant name, address,
    ''' calling place and date, years, months, place or date.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtGratuityPayment.Text = ""
        Me.txtNominationMadeOn.Text = ""
        Me.txtNomineeRecorded.Text = ""
        Me.txtLegalHeirOf.Text = ""
        Me.txtEmployeeOf.Text = ""
        Me.txtCallAtTime.Text = ""
        Me.cboPaymentMadeIn.Text = ""
        Me.txtPostalMoneyOrderSentBy1.Text = ""

        Me.txtWagesLastDrawn.Text = ""
        Me.txtGratuityPayableProportion.Text = ""
        Me.txtAmountPayable.Text = ""
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboEmployeeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployeeName.TextChanged
        Dim strFromDate As String
        Dim strToDate As String

        ' Checks the applicant box's index because both boxes move together on the shared table.
        ' Columns 1, 3, 4 and 5 are the address, city, join date and leaving date from the load
        ' query.
        If Me.cboApplicantName.SelectedIndex <> -1 Then
            Call ClearFields()
            Me.cboApplicantName.Text = Me.cboEmployeeName.Text
            Me.txtApplicantAddress.Text = IIf(IsDBNull(Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(1)), "", Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(1))
            Me.txtPlace.Text = IIf(IsDBNull(Me.cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3)), "", Me.cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(3))
            ' A NULL join or leaving date is passed on as an empty string.
            strFromDate = IIf(IsDBNull(Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(4)), "", Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(4))
            strToDate = IIf(IsDBNull(Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(5)), "", Me.cboApplicantName.Items(cboApplicantName.SelectedIndex)(5))

            ' The service period from these dates fills the years and months boxes before
            ' LoadFormL runs. A saved record's values replace it; with no saved record, the
            ' computed period stays.
            TotalPeriodOfService(strFromDate, strToDate)
            Me.cboYears.Text = Years.ToString
            Me.cboMonths.Text = Months.ToString

            LoadFormL(intEmployeeId, intDeductorId)
            Me.cboApplicantName.Focus()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Me.Cursor = Cursors.WaitCursor
        ' Printing fills the shared FormToPrint report through crFormL, which points at the same
        ' object, before frmPrint is shown.
        FormToPrint = New FormL
        bytePrintForm = Print_Forms.None

        crFormL = Nothing
        crFormL = FormToPrint
        PopulateFormL()
        frmPrint.Show()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Deletes the saved record for the current IDs directly, outside any transaction.
        StrSql = "DELETE FROM dbo.[FormL] " & _
                      "WHERE DeductorID=" & intDeductorId.ToString & _
                      " AND EmployeeID=" & intEmployeeId.ToString & ""
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        sqlReaderTPForms.Close()

        ' The screen is cleared and the saved-data label hidden, as LoadFormL does when no row
        ' exists.
        ClearFields()
        lblFiilFromSave.Visible = False
        MsgBox("Date Deleted")
        Me.cboApplicantName.Focus()
    End Sub
End Class
