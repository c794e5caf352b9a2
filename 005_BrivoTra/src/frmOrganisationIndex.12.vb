Imports System.Data.SqlClient

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one organisation: its [DeductorInfo] row in the fields (the reverse of
    ''' AddDeductorInfoParameters), its branches or sub-branches, bank accounts and working units in
    ''' the grids, and loads the organisation tables other screens read through this form (TDS
    ''' authority, PF and ESIC registrations, grade pay, year settings, alternative pay head names)
    ''' and its options. A deductor ID with no row leaves the form as it is.
    ''' </summary>
    Private Sub LoadDeductorInfo(ByVal lnDeductorID As Long)
        Dim dtInfo As New DataTable
        Dim daInfo As New SqlDataAdapter("Select * From [DeductorInfo] Where DeductorId=@DeductorId", cnTpForms)
        daInfo.SelectCommand.Parameters.AddWithValue("@DeductorId", lnDeductorID)
        CheckDatabaseConnection()
        daInfo.Fill(dtInfo)
        If dtInfo.Rows.Count = 0 Then Exit Sub

        Dim drInfo As DataRow = dtInfo.Rows(0)
        intDeductorId = lnDeductorID
        intDeductorAssesseeNo = Val(ColumnText(drInfo, "AssesseeNo"))

        txtPAN.Text = ColumnText(drInfo, "PAN")
        cboStatus.Text = ColumnText(drInfo, "DecuctorStatus")
        cboResStatus.Text = ColumnText(drInfo, "ResStatus")
        txtFirstName.Text = ColumnText(drInfo, "FirstName")
        txtMiddleName.Text = ColumnText(drInfo, "MiddleName")
        txtLastName.Text = ColumnText(drInfo, "LastName")
        txtFatherName.Text = ColumnText(drInfo, "AuthPersonName")
        txtPRFatherName.Text = ColumnText(drInfo, "FatherName")
        txtDesignation.Text = ColumnText(drInfo, "Designation")
        txtAddress1.Text = ColumnText(drInfo, "Address1")
        txtAddress2.Text = ColumnText(drInfo, "Address2")
        txtAddress3.Text = ColumnText(drInfo, "Address3")
        txtAddress4.Text = ColumnText(drInfo, "Address4")
        cboCity.Text = ColumnText(drInfo, "City")
        txtDistrict.Text = ColumnText(drInfo, "District")
        cboState.Text = ColumnText(drInfo, "State")
        txtPIN.Text = ColumnText(drInfo, "PIN")
        txtSTDCode.Text = ColumnText(drInfo, "StdCode")
        txtPhone.Text = ColumnText(drInfo, "PhoneNo")
        txtCellNo.Text = ColumnText(drInfo, "CellNo")
        txtEmail.Text = ColumnText(drInfo, "Email")
        mskDOB.Text = ColumnText(drInfo, "DOB")
        cboSex.Text = ColumnText(drInfo, "Sex")
        cboWard.Text = ColumnText(drInfo, "TDSCircle")
        txtTAN.Text = ColumnText(drInfo, "TAN")
        cboAssesseeGroup.Text = ColumnText(drInfo, "Group")
        cboHeadOfficeList.Text = ColumnText(drInfo, "HeadOfficeName")
        txtOrganisationCode.Text = ColumnText(drInfo, "DeductorCode")
        txtFactoryNature.Text = ColumnText(drInfo, "NatureOfWork")
        txtTANRegNo.Text = ColumnText(drInfo, "TANRegNo")
        txtPFLogin.Text = ColumnText(drInfo, "PFLogin")
        txtPFPassword.Text = ColumnText(drInfo, "PFPassword")
        txtESICLogin.Text = ColumnText(drInfo, "ESICLogin")
        txtESICPassword.Text = ColumnText(drInfo, "ESICPassword")
        cboOfficeType.SelectedIndex = ListIndex(cboOfficeType, ColumnText(drInfo, "OfficeStatus"))
        cbodeductorType.SelectedIndex = ListIndex(cbodeductorType, ColumnText(drInfo, "DeductorType"))
        ' OURA 0 marks an unregistered firm; a null counts as registered.
        chkUnregisteredFirm.Checked = (ColumnText(drInfo, "OURA") = "0")
        chkEligibleForPMGKY.Checked = (Val(ColumnText(drInfo, "EligibleForPMGKY")) <> 0 Or ColumnText(drInfo, "EligibleForPMGKY") = "True")
        blnOrgEligibleForPMGKY = chkEligibleForPMGKY.Checked

        Dim dtRows As DataTable
        dtRows = OrganisationRows("Select * From [Employee Branch Info] Where DeductorAssesseeNo=@AssesseeNo")
        FillSheet(sprBranchInfo_Sheet1, dtRows, New String() {"BranchName", "Location", "BranchCode", "State", "RespPersonName", "Designation", "FlatNo", "BuildningName", "Road", "Area", "Town", "PIN", "Std", "PhoneNo", "Email", "BranchState"})
        dtRows = OrganisationRows("Select * From [Deductor Sub Branch List] Where DeductorAssesseeNo=@AssesseeNo")
        FillSheet(sprSubBranchDetails_Sheet1, dtRows, New String() {"BranchName", "BranchLocation", "SubBranchCode", "State", "ResponsiblePerson", "Address"})
        dtRows = OrganisationRows("Select * From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo")
        FillSheet(sprBank_Sheet1, dtRows, New String() {"BankName", "BranchName", "AccType", "BSRCode", "MICRCode", "ECS", "AccountNo"})
        dtRows = OrganisationRows("Select * From [Organisation Working Units] Where DeductorAssesseeNo=@AssesseeNo")
        FillSheet(sprWorkingLocation_Sheet1, dtRows, New String() {"WorkingLocationOrUnit", "UnitDescrption"})

        LoadTDSAuthorityDetails()
        adAlternativeName = OrganisationAdapter("Select * From [CustomizeEarningsandDeductions] Where DeductorAssesseeNo=@AssesseeNo")
        dsAlternativeName = New DataSet
        adAlternativeName.Fill(dsAlternativeName, "AlternativeName")
        adFYRange = OrganisationAdapter("Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo")
        dsFYRange = New DataSet
        adFYRange.Fill(dsFYRange, "FYRange")
        ' The week start the attendance and payroll screens count weeks from, as the year range in force gives it.
        Dim drRange() As DataRow = dsFYRange.Tables(0).Select("FinancialYear<='" & Strings.Left(cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")
        intWeekstartFrom = WeekDayNumber(If(drRange.Length = 0, "", drRange(0)("WeekStartFrom").ToString))
        LoadPFESICMaster()
        ' The departments whose employees work shifts; with none, the payment screens hide the shift column.
        adShift = OrganisationAdapter("Select * From [Employee Department Info] Where DeductorAssesseeNo=@AssesseeNo And ShiftApplicable=1")
        ShiftDepartment = New DataSet
        adShift.Fill(ShiftDepartment, "ShiftDepartment")
        dsGradePay = New DataSet
        OrganisationAdapter("Select * From [Organisation Grade Pay Details] Where DeductorAssesseeNo=@AssesseeNo").Fill(dsGradePay, "GradePay")

        LoadOptions()

        ' What was just read is what is saved, so nothing counts as changed yet.
        blnDeductorDetailChanged = False
        blnBranchDetailsChanged = False
        blnBankDetailsChanged = False
        blnWorkingLocationChanged = False
    End Sub

    ''' <summary>
    ''' The person responsible for the organisation's TDS, read by LoadDeductorInfo and again after
    ''' its screen saved it.
    ''' </summary>
    Friend Sub LoadTDSAuthorityDetails()
        adTDSAutority = OrganisationAdapter("Select * From [TDS Authority Details] Where DeductorAssesseeNo=@AssesseeNo")
        TDSAuthority = New DataSet
        adTDSAutority.Fill(TDSAuthority, "TDSAuthority")
    End Sub

    ''' <summary>
    ''' The organisation's PF and ESIC registrations, read by LoadDeductorInfo and again after
    ''' their screen saved them.
    ''' </summary>
    Friend Sub LoadPFESICMaster()
        dsPFMaster = New DataSet
        OrganisationAdapter("Select * From [Deductor PF Details] Where DeductorAssesseeNo=@AssesseeNo").Fill(dsPFMaster, "PFMaster")
        dsESICMaster = New DataSet
        OrganisationAdapter("Select * From [Establishment ESIC Details] Where DeductorAssesseeNo=@AssesseeNo").Fill(dsESICMaster, "ESICMaster")
        ' PF and ESIC are computed in the payment screens only for an organisation registered for them.
        blnPerformPFComputation = dsPFMaster.Tables(0).Rows.Count > 0
        blnPerformESICComputation = dsESICMaster.Tables(0).Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Empties the organisation fields and grids, as for a new organisation or an empty list.
    ''' </summary>
    Private Sub ClearDeductorDetails()
        For Each ctlField As Control In New Control() {txtPAN, cboStatus, cboResStatus, txtFirstName, txtMiddleName, txtLastName, txtFatherName, txtPRFatherName, _
                                                       txtDesignation, txtAddress1, txtAddress2, txtAddress3, txtAddress4, cboCity, txtDistrict, cboState, txtPIN, _
                                                       txtSTDCode, txtPhone, txtCellNo, txtEmail, mskDOB, cboSex, cboWard, txtTAN, cboAssesseeGroup, cboHeadOfficeList, _
                                                       txtOrganisationCode, txtFactoryNature, txtTANRegNo, txtPFLogin, txtPFPassword, txtESICLogin, txtESICPassword}
            ctlField.Text = ""
        Next
        cboOfficeType.SelectedIndex = -1
        cbodeductorType.SelectedIndex = -1
        chkUnregisteredFirm.Checked = False
        chkEligibleForPMGKY.Checked = False
        For Each shtGrid As FarPoint.Win.Spread.SheetView In New FarPoint.Win.Spread.SheetView() {sprBranchInfo_Sheet1, sprSubBranchDetails_Sheet1, sprBank_Sheet1, sprWorkingLocation_Sheet1}
            shtGrid.ClearRange(0, 0, shtGrid.RowCount, shtGrid.ColumnCount, True)
        Next
    End Sub

    ''' <summary>
    ''' Widens the columns of the organisation grids to fit what was loaded into them.
    ''' </summary>
    Private Sub SetSpreadColumnWidth()
        For Each shtGrid As FarPoint.Win.Spread.SheetView In New FarPoint.Win.Spread.SheetView() {sprBranchInfo_Sheet1, sprSubBranchDetails_Sheet1, sprBank_Sheet1, sprWorkingLocation_Sheet1}
            For intCol As Integer = 0 To shtGrid.ColumnCount - 1
                If shtGrid.Columns(intCol).Visible Then
                    shtGrid.Columns(intCol).Width = Math.Max(shtGrid.Columns(intCol).Width, shtGrid.Columns(intCol).GetPreferredWidth())
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Protects the organisation grids, so that cells marked Locked cannot be edited; False lifts
    ''' the protection.
    ''' </summary>
    Private Sub LockOrganizationIndex(ByVal blnLock As Boolean)
        For Each shtGrid As FarPoint.Win.Spread.SheetView In New FarPoint.Win.Spread.SheetView() {sprBranchInfo_Sheet1, sprSubBranchDetails_Sheet1, sprBank_Sheet1, sprWorkingLocation_Sheet1}
            shtGrid.Protect = blnLock
        Next
    End Sub

    ''' <summary>
    ''' Deletes the selected organisation: the rows of every table with a column keyed by its ID
    ''' (DeductorId, OrganizationID, OrganisationId) or its number (AssesseeNo, DeductorAssesseeNo and
    ''' their misspelt forms), found as Delete All Employees finds the employees' tables; then empties the form and
    ''' reloads the list. The caller has already checked that no employee, deductee,
    ''' purchaser or client belongs to it.
    ''' </summary>
    Private Sub DeleteOrganisation()
        Dim strDelete As String = ""
        Dim dtColumns As New DataTable
        CheckDatabaseConnection()
        Dim daColumns As New SqlDataAdapter("Select Table_Name,Column_Name From INFORMATION_SCHEMA.COLUMNS Where Upper(Column_Name) In ('DEDUCTORID','ORGANIZATIONID','ORGANISATIONID','ASSESSEENO','ASSESSENO','DEDUCTORASSESSEENO','DEDUCTORASSEESSEENO','DEDUCTORASSESSENO','DEDEDUCTORASSESSEENO')", cnTpForms)
        daColumns.Fill(dtColumns)
        For Each drColumn As DataRow In dtColumns.Rows
            strDelete = strDelete & "Delete From [" & drColumn(0) & "] Where [" & drColumn(1) & "]=" & IIf(UCase(drColumn(1)) Like "*ID", "@DeductorId", "@AssesseeNo") & vbCrLf
        Next
        Dim cmdDelete As New SqlCommand(strDelete, cnTpForms)
        cmdDelete.Parameters.AddWithValue("@DeductorId", intDeductorId)
        cmdDelete.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        cmdDelete.CommandTimeout = 0
        cmdDelete.ExecuteNonQuery()
        intDeductorId = 0
        intDeductorAssesseeNo = 0
        ClearDeductorDetails()
        lblOrganisationName.Text = "Organisation Details"
        LoadCompanyList()
        MsgBox("Organisation Details deleted successfully.", MsgBoxStyle.Information)
    End Sub

    Private Function OrganisationAdapter(ByVal strSelect As String) As SqlDataAdapter
        Dim daRows As New SqlDataAdapter(strSelect, cnTpForms)
        daRows.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        CheckDatabaseConnection()
        Return daRows
    End Function

    Private Function OrganisationRows(ByVal strSelect As String) As DataTable
        Dim dtRows As New DataTable
        OrganisationAdapter(strSelect).Fill(dtRows)
        Return dtRows
    End Function

    ''' <summary>
    ''' Writes the named columns of each row into the grid, one row per record, after emptying it.
    ''' </summary>
    Private Sub FillSheet(ByVal shtGrid As FarPoint.Win.Spread.SheetView, ByVal dtRows As DataTable, ByVal strColumns() As String)
        shtGrid.ClearRange(0, 0, shtGrid.RowCount, shtGrid.ColumnCount, True)
        If shtGrid.RowCount < dtRows.Rows.Count Then shtGrid.RowCount = dtRows.Rows.Count
        For intRow As Integer = 0 To dtRows.Rows.Count - 1
            For intCol As Integer = 0 To strColumns.Length - 1
                shtGrid.Cells(intRow, intCol).Text = ColumnText(dtRows.Rows(intRow), strColumns(intCol))
            Next
        Next
    End Sub

    Private Function ColumnText(ByVal drRow As DataRow, ByVal strColumn As String) As String
        If Not drRow.Table.Columns.Contains(strColumn) OrElse IsDBNull(drRow(strColumn)) Then Return ""
        Return drRow(strColumn).ToString
    End Function

    ''' <summary>
    ''' A saved list index, or -1 when it is empty or outside the list.
    ''' </summary>
    Private Function ListIndex(ByVal cboList As ComboBox, ByVal strIndex As String) As Integer
        Dim intIndex As Integer = IIf(IsNumeric(strIndex), CInt(Val(strIndex)), -1)
        Return IIf(intIndex >= 0 And intIndex < cboList.Items.Count, intIndex, -1)
    End Function

End Class
