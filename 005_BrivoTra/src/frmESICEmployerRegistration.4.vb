Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class frmESICEmployerRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each entry on the form into the report text object named by the first argument, as
    ''' displayed, without trimming or checking. These names come from the report layout and often
    ''' differ from the control names, so renaming a control leaves the report side unchanged.
    ''' </summary>
    Private Sub PopulateRegistrationForm()
        ' Every call writes into crESICReg, so the report object must already exist. Both
        ' btnPreview_Click and btnPrint_Click create a new one just before calling this method.
        ' The second argument must match a report field name exactly, including case and odd
        ' spellings such as "txtFactoryNName".
        SetCrText(crESICReg, "txtEmployerCode", txtEmployerCode.Text)
        SetCrText(crESICReg, "txtFactoryNName", txtFactoryName.Text)
        SetCrText(crESICReg, "txtAddress1", txtAddr1.Text)
        SetCrText(crESICReg, "txtAddr2", txtAddr2.Text)
        SetCrText(crESICReg, "txtAddr3", txtAddr3.Text)
        SetCrText(crESICReg, "txtPINCode", txtPINCode.Text)
        SetCrText(crESICReg, "txtTelNo", txtTelephoneNo.Text)
        SetCrText(crESICReg, "txtFaxno", txtFaxNo.Text)
        SetCrText(crESICReg, "txtEmailAddr", txtEmailAddr.Text)
        SetCrText(crESICReg, "txtState", txtState.Text)
        SetCrText(crESICReg, "txtDIstrict", txtDistrict.Text)
        SetCrText(crESICReg, "txtWard", txtMunicipalWard.Text)
        SetCrText(crESICReg, "txtTown", txtTown.Text)
        SetCrText(crESICReg, "txtTaluka", txtTaluka.Text)
        SetCrText(crESICReg, "txtPoliceStation", txtPoliceStation.Text)
        SetCrText(crESICReg, "txtHudBastNo", txtHudbastNo.Text)
        SetCrText(crESICReg, "txtOwned", txtEsttOwned.Text)
        SetCrText(crESICReg, "txtESICOdeEarlier", txtESICode.Text)
        SetCrText(crESICReg, "txtClosedDate", txtEarClosingDate.Text)
        SetCrText(crESICReg, "txtAccNo1", txtAccNo1.Text)
        SetCrText(crESICReg, "txtAccNo2", txtAccNo2.Text)
        SetCrText(crESICReg, "txtAccNo3", txtAccNo3.Text)
        SetCrText(crESICReg, "txtBankname1", txtBankName1.Text)
        SetCrText(crESICReg, "txtBankName2", txtBankName2.Text)
        SetCrText(crESICReg, "txtBankName3", txtBankName3.Text)
        SetCrText(crESICReg, "txtPANNo", txtITPAN.Text)
        ' The box txtITtan is printed in the report's "txtITWard" field. SaveForm stores the same
        ' box in the ITWard column, so both sides use the same pairing.
        SetCrText(crESICReg, "txtITWard", txtITtan.Text)
        SetCrText(crESICReg, "txtNatureofBusiness", txtnatureOfWork.Text)
        ' Dates come from masked boxes as their Text string; nothing here parses them, so an empty
        ' or half-filled mask prints as it stands.
        SetCrText(crESICReg, "txtCommencementDate", mskCommencementDate.Text)
        ' The factory registration and licence group starts here. Its report names do not follow
        ' the box names. For example, txtFactoryLicNo goes to "txtLicenceNo" and
        ' txtLicIssuedUnder2m goes to "txtFactoryLicno".
        SetCrText(crESICReg, "txtRegisteredUnder", txtUnderFactoryReg.Text)
        SetCrText(crESICReg, "txtLicenceNo", txtFactoryLicNo.Text)
        SetCrText(crESICReg, "txtLicdate", mskLicDate.Text)
        SetCrText(crESICReg, "txtLICAuth", txtLicIssuingAuthority.Text)
        ' Masked boxes whose names end in TaxNo are printed in report fields named as dates.
        ' SaveForm stores them in the matching date columns as well.
        SetCrText(crESICReg, "txtCommercialDate", mskCommercialTaxNo.Text)
        SetCrText(crESICReg, "txtCommercialIA", txtCommercialIssuingAuthority.Text)
        SetCrText(crESICReg, "txtStateSalesDate", mskSalesTaxDate.Text)
        SetCrText(crESICReg, "txtSalesTaxIA", txtSalesIssuingAuthority.Text)
        ' txtCentralTaxIssuingAuthority has no report field in this method. The central tax block
        ' prints only this masked value, even though SaveForm saves the authority box.
        SetCrText(crESICReg, "txtCentralSalesDate", mskCentralTaxNo.Text)
        SetCrText(crESICReg, "txtAnyOtherdate", mskOtherTaxDate.Text)
        SetCrText(crESICReg, "txtAnyotherIA", OtherTaxIssuingAuthority.Text)
        ' The maximum number of persons prints exactly as typed. SaveForm stores it through Val
        ' instead, so "25 approx" prints in full but is saved as 25.
        SetCrText(crESICReg, "txtMaxNoOfPerson", txtNoofPersona.Text)
        SetCrText(crESICReg, "txtPowerUser", txtPowerUsedOrNot.Text)
        SetCrText(crESICReg, "txtFactoryLicno", txtLicIssuedUnder2m.Text)
        SetCrText(crESICReg, "txtPowerConnectionNo", txtPowerConnectionNo.Text)
        SetCrText(crESICReg, "txtSanctionedPower", txtSanctionesPowerLoad.Text)
        SetCrText(crESICReg, "txtPowerIssuingAuth", txtPowerIssuingAuthority.Text)
        ' The single-box section ends here. The grids follow, and each one is read cell by cell by
        ' position, not by column header.
        SetCrText(crESICReg, "txtPublicCo", txtFactoryNature.Text)

        ' The directors grid fills at most seven report slots, one per row in order. Rows past the
        ' seventh never print. With fewer rows, the unused slots are not set here, so they keep
        ' whatever the report already held. Columns are 0 name, 1 designation and 2 address.
        If (sprPropriterDetails_Sheet1.RowCount >= 1) Then
            ' A row only needs to exist to fill the slot. A row with a blank name still takes slot
            ' 1. SaveForm skips that kind of row, so a reload can shift the later owners up one
            ' slot.
            SetCrText(crESICReg, "txtDirName1", sprPropriterDetails_Sheet1.Cells(0, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation1", sprPropriterDetails_Sheet1.Cells(0, 1).Text)
            SetCrText(crESICReg, "txtDirAddr1", sprPropriterDetails_Sheet1.Cells(0, 2).Text)
        End If
        If (sprPropriterDetails_Sheet1.RowCount >= 2) Then
            SetCrText(crESICReg, "txtDirName2", sprPropriterDetails_Sheet1.Cells(1, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation2", sprPropriterDetails_Sheet1.Cells(1, 1).Text)
            SetCrText(crESICReg, "txtDirAddr2", sprPropriterDetails_Sheet1.Cells(1, 2).Text)
        End If
        If (sprPropriterDetails_Sheet1.RowCount >= 3) Then
            SetCrText(crESICReg, "txtDirName3", sprPropriterDetails_Sheet1.Cells(2, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation3", sprPropriterDetails_Sheet1.Cells(2, 1).Text)
            SetCrText(crESICReg, "txtDirAddr3", sprPropriterDetails_Sheet1.Cells(2, 2).Text)
        End If
        If (sprPropriterDetails_Sheet1.RowCount >= 4) Then
            SetCrText(crESICReg, "txtDirName4", sprPropriterDetails_Sheet1.Cells(3, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation4", sprPropriterDetails_Sheet1.Cells(3, 1).Text)
            SetCrText(crESICReg, "txtDirAddr4", sprPropriterDetails_Sheet1.Cells(3, 2).Text)
        End If
        If (sprPropriterDetails_Sheet1.RowCount >= 5) Then
            SetCrText(crESICReg, "txtDirName5", sprPropriterDetails_Sheet1.Cells(4, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation5", sprPropriterDetails_Sheet1.Cells(4, 1).Text)
            SetCrText(crESICReg, "txtDirAddr5", sprPropriterDetails_Sheet1.Cells(4, 2).Text)
        End If
        If (sprPropriterDetails_Sheet1.RowCount >= 6) Then
            SetCrText(crESICReg, "txtDirName6", sprPropriterDetails_Sheet1.Cells(5, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation6", sprPropriterDetails_Sheet1.Cells(5, 1).Text)
            SetCrText(crESICReg, "txtDirAddr6", sprPropriterDetails_Sheet1.Cells(5, 2).Text)
        End If
        ' Seven is the last slot. SaveForm stores every named owner, so a saved list of nine
        ' prints only its first seven.
        If (sprPropriterDetails_Sheet1.RowCount >= 7) Then
            SetCrText(crESICReg, "txtDirName7", sprPropriterDetails_Sheet1.Cells(6, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation7", sprPropriterDetails_Sheet1.Cells(6, 1).Text)
            SetCrText(crESICReg, "txtDirAddr7", sprPropriterDetails_Sheet1.Cells(6, 2).Text)
        End If

        ' Branch offices work like the directors grid but with five slots. Columns are 0 address,
        ' 1 employee count, 2 fax, 3 function and 4 name. Changing the grid's column order moves
        ' values into the wrong report fields.
        If (sprOfficeDetails_Sheet1.RowCount >= 1) Then
            ' Slot numbers follow grid row order. A row with a blank address still fills its slot
            ' here, while SaveForm does not store it.
            SetCrText(crESICReg, "txtPRAddr1", sprOfficeDetails_Sheet1.Cells(0, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees1", sprOfficeDetails_Sheet1.Cells(0, 1).Text)
            ' Column 2 prints in the fax field here. SaveForm stores the same column as TelNo.
            SetCrText(crESICReg, "txtFaxNo1", sprOfficeDetails_Sheet1.Cells(0, 2).Text)
            SetCrText(crESICReg, "txtFunction1", sprOfficeDetails_Sheet1.Cells(0, 3).Text)
            SetCrText(crESICReg, "txtPRName1", sprOfficeDetails_Sheet1.Cells(0, 4).Text)
        End If

        If (sprOfficeDetails_Sheet1.RowCount >= 2) Then
            SetCrText(crESICReg, "txtPRAddr2", sprOfficeDetails_Sheet1.Cells(1, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees2", sprOfficeDetails_Sheet1.Cells(1, 1).Text)
            SetCrText(crESICReg, "txtFaxNo2", sprOfficeDetails_Sheet1.Cells(1, 2).Text)
            SetCrText(crESICReg, "txtFunction2", sprOfficeDetails_Sheet1.Cells(1, 3).Text)
            SetCrText(crESICReg, "txtPRName2", sprOfficeDetails_Sheet1.Cells(1, 4).Text)
        End If
        If (sprOfficeDetails_Sheet1.RowCount >= 3) Then
            SetCrText(crESICReg, "txtPRAddr3", sprOfficeDetails_Sheet1.Cells(2, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees3", sprOfficeDetails_Sheet1.Cells(2, 1).Text)
            SetCrText(crESICReg, "txtFaxNo3", sprOfficeDetails_Sheet1.Cells(2, 2).Text)
            SetCrText(crESICReg, "txtFunction3", sprOfficeDetails_Sheet1.Cells(2, 3).Text)
            SetCrText(crESICReg, "txtPRName3", sprOfficeDetails_Sheet1.Cells(2, 4).Text)
        End If
        If (sprOfficeDetails_Sheet1.RowCount >= 4) Then
            SetCrText(crESICReg, "txtPRAddr4", sprOfficeDetails_Sheet1.Cells(3, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees4", sprOfficeDetails_Sheet1.Cells(3, 1).Text)
            SetCrText(crESICReg, "txtFaxNo4", sprOfficeDetails_Sheet1.Cells(3, 2).Text)
            SetCrText(crESICReg, "txtFunction4", sprOfficeDetails_Sheet1.Cells(3, 3).Text)
            SetCrText(crESICReg, "txtPRName4", sprOfficeDetails_Sheet1.Cells(3, 4).Text)
        End If
        If (sprOfficeDetails_Sheet1.RowCount >= 5) Then
            SetCrText(crESICReg, "txtPRAddr5", sprOfficeDetails_Sheet1.Cells(4, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees5", sprOfficeDetails_Sheet1.Cells(4, 1).Text)
            SetCrText(crESICReg, "txtFaxNo5", sprOfficeDetails_Sheet1.Cells(4, 2).Text)
            SetCrText(crESICReg, "txtFunction5", sprOfficeDetails_Sheet1.Cells(4, 3).Text)
            SetCrText(crESICReg, "txtPRName5", sprOfficeDetails_Sheet1.Cells(4, 4).Text)
        End If
        ' The contractor and EPF boxes are copied as typed. The same boxes sit near the end of
        ' SaveForm's text arrays.
        SetCrText(crESICReg, "txtBusinessThroughContractor", txtWorkCarriedThoroughContractor.Text)
        SetCrText(crESICReg, "txtContractorBussNature", txtContractorbussNature.Text)
        SetCrText(crESICReg, "txtEPFCode", txtEPFCodeNo.Text)
        SetCrText(crESICReg, "txtEPFIssuAuth", txtEPFissuingAuthority.Text)


        ' Unlike the grids above, there is no row count check here. This relies on the employee
        ' count sheet always having at least three rows. Column 0 is never printed. Columns 1–3
        ' and 4–6 form two male, female and total groups. Totals are copied as shown, not added up
        ' here, so the report shows whatever the grid holds.
        SetCrText(crESICReg, "txtMaleEmp1", sprNoofEmployees_Sheet1.Cells(0, 1).Text)
        ' SaveForm reads the same cells in row 0. It stores columns 1–3 as the PrincipalEmployer
        ' counts and columns 4–6 as the Drawing counts, so the print and save sides share this
        ' layout.
        SetCrText(crESICReg, "txtFemaleEmp1", sprNoofEmployees_Sheet1.Cells(0, 2).Text)
        SetCrText(crESICReg, "txtTotal1", sprNoofEmployees_Sheet1.Cells(0, 3).Text)
        SetCrText(crESICReg, "txtMale11", sprNoofEmployees_Sheet1.Cells(0, 4).Text)
        SetCrText(crESICReg, "txtFemale11", sprNoofEmployees_Sheet1.Cells(0, 5).Text)
        SetCrText(crESICReg, "txtTotal11", sprNoofEmployees_Sheet1.Cells(0, 6).Text)

        ' In SaveForm, row 1 supplies the Contractor counts from columns 1–3 and the
        ' ContractorDrawing counts from columns 4–6.
        SetCrText(crESICReg, "txtMaleEmp2", sprNoofEmployees_Sheet1.Cells(1, 1).Text)
        SetCrText(crESICReg, "txtFemaleEmp2", sprNoofEmployees_Sheet1.Cells(1, 2).Text)
        SetCrText(crESICReg, "txtTotal2", sprNoofEmployees_Sheet1.Cells(1, 3).Text)
        SetCrText(crESICReg, "txtMale12", sprNoofEmployees_Sheet1.Cells(1, 4).Text)
        SetCrText(crESICReg, "txtFemale12", sprNoofEmployees_Sheet1.Cells(1, 5).Text)
        SetCrText(crESICReg, "txtTotal12", sprNoofEmployees_Sheet1.Cells(1, 6).Text)

        ' Row 2 is printed but SaveForm has no columns for it. Values typed here appear in a
        ' preview but are not stored by SaveForm.
        SetCrText(crESICReg, "txtMaleEmp3", sprNoofEmployees_Sheet1.Cells(2, 1).Text)
        SetCrText(crESICReg, "txtFemaleEmp3", sprNoofEmployees_Sheet1.Cells(2, 2).Text)
        SetCrText(crESICReg, "txtTotal3", sprNoofEmployees_Sheet1.Cells(2, 3).Text)
        SetCrText(crESICReg, "txtMale13", sprNoofEmployees_Sheet1.Cells(2, 4).Text)
        SetCrText(crESICReg, "txtFemale13", sprNoofEmployees_Sheet1.Cells(2, 5).Text)
        SetCrText(crESICReg, "txtTotal13", sprNoofEmployees_Sheet1.Cells(2, 6).Text)

        ' The wages sheet is likewise read without a row check and must have at least two rows.
        ' Column 0 is not printed.
        SetCrText(crESICReg, "txtTotalWages1", sprwages_Sheet1.Cells(0, 1).Text)
        ' Row 0 of the wages sheet is stored by SaveForm as TotalWagesPrincipalEmployer and
        ' TotalWagesLessThan10000, after Val turns the text into a number.
        SetCrText(crESICReg, "txtEmpBelow100001", sprwages_Sheet1.Cells(0, 2).Text)

        ' Row 1 holds the contractor wage figures and is stored in the two Contractor wage
        ' columns.
        SetCrText(crESICReg, "txtTotalWages2", sprwages_Sheet1.Cells(1, 1).Text)
        SetCrText(crESICReg, "txtEmpBelow100002", sprwages_Sheet1.Cells(1, 2).Text)

        ' The first date is a masked box, so it prints in the same unparsed form as the other
        ' dates.
        SetCrText(crESICReg, "txtFirstDate", mskFirstDate.Text)

        ' The verification block reads only text boxes, so a blank entry prints blank rather than
        ' stopping the report.
        SetCrText(crESICReg, "txtDate", mskVerificationDate.Text)
        ' These three text boxes and mskVerificationDate are the last of SaveForm's text pairs, so
        ' they are printed as saved.
        SetCrText(crESICReg, "txtPlace", txtVerificationPlace.Text)
        SetCrText(crESICReg, "txtNameSignature", txtVerificationName.Text)
        SetCrText(crESICReg, "txtDesignation", txtVerificationDesignation.Text)

    End Sub

    ''' <summary>
    ''' Saves the registration for the deductor in place of the one saved before, in the columns
    ''' LoadForm reads: the main row, then the owners and the branch offices that have a first
    ''' column filled. Counts and amounts are stored as numbers.
    ''' </summary>
    Private Sub SaveForm()
        ' The wait cursor is set inside Try, so the Finally block restores it even when a
        ' statement fails partway through.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each box is saved to the column LoadForm fills it from, pair by pair.
            Dim ctlText() As Control = {txtEmployerCode, txtFactoryName, txtAddr1, txtAddr2, txtAddr3, txtPINCode, txtTelephoneNo, txtFaxNo, _
                txtEmailAddr, txtState, txtDistrict, txtMunicipalWard, txtPoliceStation, txtTown, txtEsttOwned, _
                txtESICode, txtEarClosingDate, txtAccNo1, txtAccNo2, txtAccNo3, txtBankName1, txtBankName2, txtBankName3, _
                txtITPAN, txtITtan, txtnatureOfWork, mskCommencementDate, txtUnderFactoryReg, txtFactoryLicNo, _
                mskLicDate, txtLicIssuingAuthority, mskCommercialTaxNo, txtCommercialIssuingAuthority, mskSalesTaxDate, _
                txtSalesIssuingAuthority, mskCentralTaxNo, txtCentralTaxIssuingAuthority, mskOtherTaxDate, _
                OtherTaxIssuingAuthority, txtPowerUsedOrNot, txtLicIssuedUnder2m, txtPowerConnectionNo, _
                txtSanctionesPowerLoad, txtPowerIssuingAuthority, txtFactoryNature, txtWorkCarriedThoroughContractor, _
                txtContractorbussNature, txtEPFCodeNo, txtEPFissuingAuthority, mskFirstDate, txtVerificationName, _
                txtVerificationDesignation, mskVerificationDate, txtVerificationPlace}
            ' The loop pairs the columns with ctlText by index only. Both arrays hold 54 entries,
            ' and a box added to one array needs its column at the same position in the other.
            Dim strTextColumns() As String = {"EmployerCode", "FactoryName", "Addr1", "Addr2", "Addr3", "PinCode", "TelNo", "FaxNo", "eMail", _
                "State", "District", "MunicipalWard", "PoliceStation", "HudBastNo", "EsttOwned", "ESICodeNo", _
                "EarFactoryClosingDate", "AccNo1", "AccNo2", "AccNo3", "BankName1", "BankName2", "BankName3", _
                "ITPANNo", "ITWard", "NatureOfWork", "CommencementDate", "RegisteredUnderFactory", _
                "FactoryLicenseNo", "FactoryLicDate", "LicIssuingAuthority", "COmmercialTaxDate", _
                "CommercialIssuningAuthority", "SalesTaxDate", "SalesTaxissuingAuthority", "CentralTaxDate", _
                "CentralTaxIssuingAuthority", "OtherTaxDate", "OtherTaxIssuingAuthority", "PowerUsedOrNot", _
                "LicIssuedunder2m", "PowerConnectionNo", "SanctionedPowerLoad", "PowerIssuingAuthority", _
                "NatureOfFactory", "WorkCarriedThrouhContractor", "ContractorNatureOfWork", "EPFCodeNo", _
                "EPFIssuingAuthority", "FirstDate", "VerificationName", "VerificationDesignation", _
                "VerificationDate", "VerificationPlace"}
            ' These 17 column names pair by index with strNumValues. Their order is principal
            ' employer, contractor, the two drawing groups and then the four wage figures.
            Dim strNumColumns() As String = {"MaxNoOfPersons", "PrincipalEmployerMaleEmployees", "PrincipalEmployerFemaleEmployees", _
                "PrincipalEmployerTotalEmployees", "ContractorMaleEmployees", "ContractorFemaleEmployees", _
                "ContractorTotalEmployees", "DrawingMaleEmployees", "DrawingFemaleEmployees", "DrawingTotal", _
                "ContractorDrawingMaleEmployees", "ContractorDrawingFemaleEmployees", "ContractorDrawingTotal", _
                "TotalWagesPrincipalEmployer", "TotalWagesLessThan10000", "ContractorTotalWages", _
                "ContractorTotalWagesLessThan10000"}
            ' Only rows 0 and 1 of the employee sheet feed the numeric columns. Each cell's
            ' displayed text is converted further down.
            Dim strNumValues() As String = {txtNoofPersona.Text, sprNoofEmployees_Sheet1.Cells(0, 1).Text, sprNoofEmployees_Sheet1.Cells(0, 2).Text, _
                sprNoofEmployees_Sheet1.Cells(0, 3).Text, sprNoofEmployees_Sheet1.Cells(1, 1).Text, _
                sprNoofEmployees_Sheet1.Cells(1, 2).Text, sprNoofEmployees_Sheet1.Cells(1, 3).Text, _
                sprNoofEmployees_Sheet1.Cells(0, 4).Text, sprNoofEmployees_Sheet1.Cells(0, 5).Text, _
                sprNoofEmployees_Sheet1.Cells(0, 6).Text, sprNoofEmployees_Sheet1.Cells(1, 4).Text, _
                sprNoofEmployees_Sheet1.Cells(1, 5).Text, sprNoofEmployees_Sheet1.Cells(1, 6).Text, _
                sprwages_Sheet1.Cells(0, 1).Text, sprwages_Sheet1.Cells(0, 2).Text, sprwages_Sheet1.Cells(1, 1).Text, _
                sprwages_Sheet1.Cells(1, 2).Text}
            ' Both strings start with the key column and grow by one entry per loop pass. After
            ' the first text pass they read "DeductorAssesseeNo,[EmployerCode]" and
            ' "@DeductorAssesseeNo,@t0".
            Dim strColumns As String = "DeductorAssesseeNo"
            Dim strValues As String = "@DeductorAssesseeNo"
            Dim sqlCmd As New SqlClient.SqlCommand()
            ' The command uses the shared connection as it stands. ExecuteNonQuery needs that
            ' connection open, and nothing in this method opens or closes it.
            sqlCmd.Connection = TPFormMain.cnTpForms
            ' The key parameter is added once and used by both the Delete and the Insert in the
            ' same batch.
            sqlCmd.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
            ' Column names come only from the fixed arrays. Typed values go in only as @t
            ' parameters, never into the SQL text.
            For i As Integer = 0 To ctlText.Length - 1
                strColumns = strColumns & ",[" & strTextColumns(i) & "]" : strValues = strValues & ",@t" & i
                sqlCmd.Parameters.AddWithValue("@t" & i, ctlText(i).Text)
            Next
            ' The numeric parameters are named @n0 to @n16, which keeps them apart from the @t
            ' names in the same command.
            For i As Integer = 0 To strNumColumns.Length - 1
                strColumns = strColumns & ",[" & strNumColumns(i) & "]" : strValues = strValues & ",@n" & i
                ' Val reads the leading number and stops at the first character it cannot use. ""
                ' gives 0, "1,200" gives 1 and "abc" gives 0, so a blank or badly typed cell is
                ' saved as zero, not rejected.
                sqlCmd.Parameters.AddWithValue("@n" & i, Val(strNumValues(i)))
            Next
            ' The batch first removes every earlier main row for this deductor, then inserts one
            ' new row built from the current screen.
            sqlCmd.CommandText = "Delete From [Employer ESIC Registration Form] Where DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                                 "Insert Into [Employer ESIC Registration Form] (" & strColumns & ") Values (" & strValues & ")"
            ' If this batch fails, Catch takes over. The owner and office tables are left as they
            ' were, and blnDataChanged stays set.
            sqlCmd.ExecuteNonQuery()

            ' The two child tables are cleared for the deductor before the loops add back the rows
            ' now on screen. Rows deleted from a grid therefore disappear from the database too.
            sqlCmd = New SqlClient.SqlCommand("Delete From [ESIC Proprieter Details] Where DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                                              "Delete From [ESIC Office Details] Where DeductorAssesseeNo=@DeductorAssesseeNo", TPFormMain.cnTpForms)
            sqlCmd.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
            sqlCmd.ExecuteNonQuery()
            ' NonEmptyRowCount limits the loop to the last row that holds any data. For example,
            ' names "A", "" and "B" give three passes and two inserts.
            For intRow As Integer = 0 To sprPropriterDetails_Sheet1.NonEmptyRowCount - 1
                ' The name in column 0 decides whether an owner row is stored. A row holding only
                ' a designation or address is dropped, and Trim makes a name of spaces count as
                ' blank.
                If Trim(sprPropriterDetails_Sheet1.Cells(intRow, 0).Text) = "" Then Continue For
                sqlCmd = New SqlClient.SqlCommand("Insert Into [ESIC Proprieter Details] (DeductorAssesseeNo,PropriterName,Designation,Address) Values (@DeductorAssesseeNo,@PropriterName,@Designation,@Address)", TPFormMain.cnTpForms)
                sqlCmd.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
                sqlCmd.Parameters.AddWithValue("@PropriterName", sprPropriterDetails_Sheet1.Cells(intRow, 0).Text)
                sqlCmd.Parameters.AddWithValue("@Designation", sprPropriterDetails_Sheet1.Cells(intRow, 1).Text)
                sqlCmd.Parameters.AddWithValue("@Address", sprPropriterDetails_Sheet1.Cells(intRow, 2).Text)
                sqlCmd.ExecuteNonQuery()
            Next
            ' Office rows follow the same rule, keyed on the address in column 0.
            For intRow As Integer = 0 To sprOfficeDetails_Sheet1.NonEmptyRowCount - 1
                If Trim(sprOfficeDetails_Sheet1.Cells(intRow, 0).Text) = "" Then Continue For
                sqlCmd = New SqlClient.SqlCommand("Insert Into [ESIC Office Details] (DeductorAssesseeNo,OfficeAddr,NoofEmployees,TelNo,OfficeFunction,PersonResponsible) Values (@DeductorAssesseeNo,@OfficeAddr,@NoofEmployees,@TelNo,@OfficeFunction,@PersonResponsible)", TPFormMain.cnTpForms)
                sqlCmd.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
                sqlCmd.Parameters.AddWithValue("@OfficeAddr", sprOfficeDetails_Sheet1.Cells(intRow, 0).Text)
                ' The employee count goes through Val like the other numbers, so "12 staff" is
                ' stored as 12.
                sqlCmd.Parameters.AddWithValue("@NoofEmployees", Val(sprOfficeDetails_Sheet1.Cells(intRow, 1).Text))
                ' Column 2 is stored as TelNo here, although PopulateRegistrationForm prints it in
                ' the fax fields.
                sqlCmd.Parameters.AddWithValue("@TelNo", sprOfficeDetails_Sheet1.Cells(intRow, 2).Text)
                sqlCmd.Parameters.AddWithValue("@OfficeFunction", sprOfficeDetails_Sheet1.Cells(intRow, 3).Text)
                sqlCmd.Parameters.AddWithValue("@PersonResponsible", sprOfficeDetails_Sheet1.Cells(intRow, 4).Text)
                sqlCmd.ExecuteNonQuery()
            Next
            ' The flag is cleared only after every statement has run without error. A failure at
            ' any step leaves it as it was.
            blnDataChanged = False
        Catch ex As Exception
            ' Errors from the main table and from the child rows are all logged under the same
            ' "SaveForm" name.
            Errors.LogError(ex.Message, "SaveForm", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The save button does nothing but call SaveForm, which handles its own errors and cursor.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm()
    End Sub

    ''' <summary>
    ''' The preview builds a new report, fills it from the current screen and shows it in a separate
    ''' window, whether or not the data has been saved.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub leaves from inside Try, so Finally still resets the cursor. The check
            ' blocks only when the payroll module flag is off and the trial has expired.
            If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
            ' A new report each time, filled from the form as it stands.
            crESICReg = New ESICEmployerRegistration
            ' This call must come after the report is created, because it writes into the
            ' crESICReg object just assigned.
            PopulateRegistrationForm()
            Dim frmPreview As New frmRepPreview
            ' The window title carries the deductor's name as shown on this form's label.
            frmPreview.Text = "ESIC Employer Registration Form - " & lblDeductorName.Text
            ' The viewer is given the report already filled, so what it shows is the screen's
            ' content at the time of the click.
            frmPreview.crsReportViewer.ReportSource = crESICReg
            frmPreview.Show()
            frmPreview.BringToFront()
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the preview, this handler has no Try block and leaves the cursor unchanged.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' This check is the same as in btnPreview_Click and returns before any report is built or
        ' any window opens.
        If Not blnPayRollModule And TrialVersionExpired Then MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information) : Exit Sub
        Dim frmRepPrint As New frmPrint
        ' A fresh report is created and filled before the print form opens, so that form can use
        ' the current crESICReg.
        crESICReg = New ESICEmployerRegistration
        PopulateRegistrationForm()
        ' bytePrintForm is set before the print window is shown, so anything reading it when that
        ' window opens sees this form's value.
        bytePrintForm = Print_Forms.ESIC_Employer_Registration
        frmRepPrint.Show()
        frmRepPrint.BringToFront()
    End Sub

    ''' <summary>
    ''' Closing goes through the form's normal Close, so any closing handlers elsewhere in the class
    ''' still run.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This one handler serves all four buttons. The theme flag on TPFormMain decides whether any
    ''' image swap happens.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover, btnPreview.MouseHover, btnPrint.MouseHover, btnClose.MouseHover
        ' The load gives these buttons Button5's image to rest on, so the hover shows Button6's.
        If TPFormMain.blnApplyColorTheme = True Then
            ' Every event this handler is attached to comes from a Button, so the CType conversion
            ' of sender always matches.
            CType(sender, Button).BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
    End Sub

    ''' <summary>
    ''' Leaving a button restores the resting image, undoing the swap made on hover.
    ''' </summary>
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave, btnPreview.MouseLeave, btnPrint.MouseLeave, btnClose.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            CType(sender, Button).BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        End If
    End Sub

    ''' <summary>
    ''' Six masked date boxes share this key handling. mskCommercialTaxNo and mskCentralTaxNo are
    ''' not attached, so their keys pass through without GetCustomDate.
    ''' </summary>
    Private Sub mskCommencementDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCommencementDate.KeyPress, mskFirstDate.KeyPress, mskLicDate.KeyPress, mskOtherTaxDate.KeyPress, mskSalesTaxDate.KeyPress, mskVerificationDate.KeyPress
        GetCustomDate(CType(sender, Control), e.KeyChar)
    End Sub

    ''' <summary>
    ''' Only the boxes listed here set the flag. Edits in unlisted boxes, such as txtPoliceStation
    ''' or OtherTaxIssuingAuthority, leave blnDataChanged as it is.
    ''' </summary>
    Private Sub txtAddr1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccNo1.TextChanged, txtAccNo2.TextChanged, txtAccNo3.TextChanged, txtAddr1.TextChanged, txtAddr2.TextChanged, txtAddr3.TextChanged, txtBankName1.TextChanged, txtBankName2.TextChanged, txtBankName3.TextChanged, txtCentralTaxIssuingAuthority.TextChanged, txtCommercialIssuingAuthority.TextChanged, txtContractorbussNature.TextChanged, txtDistrict.TextChanged, txtEPFCodeNo.TextChanged, txtEPFissuingAuthority.TextChanged, txtESICode.TextChanged, txtEarClosingDate.TextChanged, txtEmailAddr.TextChanged, txtEmployerCode.TextChanged, txtEsttOwned.TextChanged, txtFactoryLicNo.TextChanged, txtFactoryName.TextChanged, txtFactoryNature.TextChanged, txtFaxNo.TextChanged, txtHudbastNo.TextChanged, txtITPAN.TextChanged, txtITtan.TextChanged, txtLicIssuedUnder2m.TextChanged, txtLicIssuingAuthority.TextChanged, txtMunicipalWard.TextChanged, txtNoofPersona.TextChanged, txtPINCode.TextChanged, txtPowerConnectionNo.TextChanged, txtPowerIssuingAuthority.TextChanged, txtPowerUsedOrNot.TextChanged, txtSalesIssuingAuthority.TextChanged, txtSanctionesPowerLoad.TextChanged, txtState.TextChanged, txtTelephoneNo.TextChanged, txtTown.TextChanged, txtUnderFactoryReg.TextChanged, txtVerificationDesignation.TextChanged, txtVerificationName.TextChanged, txtVerificationPlace.TextChanged, txtWorkCarriedThoroughContractor.TextChanged, txtnatureOfWork.TextChanged, mskCentralTaxNo.TextChanged, mskCommencementDate.TextChanged, mskCommercialTaxNo.TextChanged, mskFirstDate.TextChanged, mskLicDate.TextChanged, mskOtherTaxDate.TextChanged, mskSalesTaxDate.TextChanged, mskVerificationDate.TextChanged
        ' Any edit marks the registration changed; LoadForm clears the flag after filling.
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' Cell edits in three grids mark the data changed. sprNoofEmployees is not attached here,
    ''' although its cells are saved.
    ''' </summary>
    Private Sub sprOfficeDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprOfficeDetails.EditChange, sprPropriterDetails.EditChange, sprwages.EditChange
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' One handler covers all five grids. It sets blnDataChanged itself, because clearing a cell
    ''' with Delete does not go through an edit.
    ''' </summary>
    Private Sub sprOfficeDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprOfficeDetails.KeyDown, sprPropriterDetails.KeyDown, sprNoofEmployees.KeyDown, sprwages.KeyDown, sprSubBranchList.KeyDown
        ' Delete clears the active cell of a grid, when it is selected. The branch list is only
        ' shown, so it is left as it is.
        If e.KeyCode <> Keys.Delete Or sender Is sprSubBranchList Then Exit Sub
        ' The active sheet of the grid that raised the event is used, so each grid clears its own
        ' cell.
        Dim sheet As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        Dim intRow As Integer = sheet.ActiveRowIndex
        Dim intCol As Integer = sheet.ActiveColumnIndex
        ' And and AndAlso have the same precedence, so both indices are checked for -1 before
        ' IsSelected is called. IsSelected is never asked about a missing cell.
        If intRow <> -1 And intCol <> -1 AndAlso sheet.IsSelected(intRow, intCol) Then
            ' Only the text is reset. The row stays, so a cleared name cell makes SaveForm skip
            ' that row later.
            sheet.Cells(intRow, intCol).ResetText()
            blnDataChanged = True
        End If
    End Sub

    Private Sub AddRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowsToolStripMenuItem.Click
        ' A row goes in above the active row of the grid the menu was opened on, or at the end.
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = TryCast(ContextMenuStrip1.SourceControl, FarPoint.Win.Spread.FpSpread)
        ' The menu can open over controls that are not grids. In that case the cast gives Nothing
        ' and the click does nothing.
        If sprGrid Is Nothing Then Exit Sub
        Dim intRow As Integer = sprGrid.ActiveSheet.ActiveRowIndex
        ' With no active row, the new row goes at the end. For example, with four rows it is added
        ' at index 4.
        If intRow = -1 Then intRow = sprGrid.ActiveSheet.RowCount
        ' The new row is blank. SaveForm skips it until column 0 is filled, but
        ' PopulateRegistrationForm gives it a report slot.
        sprGrid.ActiveSheet.AddRows(intRow, 1)
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' This handler removes the grid's active row after asking the user to confirm.
    ''' </summary>
    Private Sub DeleteRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowsToolStripMenuItem.Click
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = TryCast(ContextMenuStrip1.SourceControl, FarPoint.Win.Spread.FpSpread)
        ' A missing grid or no active row ends the handler before the question is asked.
        If sprGrid Is Nothing OrElse sprGrid.ActiveSheet.ActiveRowIndex = -1 Then Exit Sub
        If MsgBox("Do you want to delete the selected row. ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Only the active row is removed, even when more rows are selected.
        sprGrid.ActiveSheet.RemoveRows(sprGrid.ActiveSheet.ActiveRowIndex, 1)
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' This prints the grid the menu was opened on, not the report.
    ''' </summary>
    Private Sub PrintPreviewSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        If ContextMenuStrip1.SourceControl Is Nothing Then Exit Sub
        Try
            ' The title carries the deductor name, and the date argument is today formatted as
            ' day, month and year.
            PrintSpreadSheet(ContextMenuStrip1.SourceControl, "ESIC Employer Registration - " & lblDeductorName.Text, Format(Today, "dd/MM/yyyy"))
        Catch ex As Exception
            Errors.LogError(ex.Message, "PrintPreviewSheetToolStripMenuItem_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' This exports the grid the menu was opened on. Failures are logged the same way as for
    ''' printing.
    ''' </summary>
    Private Sub ExportSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSheetToolStripMenuItem.Click
        If ContextMenuStrip1.SourceControl Is Nothing Then Exit Sub
        Try
            ' The source control is passed on as it is, without any check that it is a grid.
            ExportoExcel(ContextMenuStrip1.SourceControl)
        Catch ex As Exception
            Errors.LogError(ex.Message, "ExportSheetToolStripMenuItem_Click", True)
        End Try
    End Sub
End Class
