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
        SetCrText(crESICReg, "txtITWard", txtITtan.Text)
        SetCrText(crESICReg, "txtNatureofBusiness", txtnatureOfWork.Text)
        ' Dates come from masked boxes as their Text string; nothing here parses them, so an empty
        ' or half-filled mask prints as it stands.
        SetCrText(crESICReg, "txtCommencementDate", mskCommencementDate.Text)
        SetCrText(crESICReg, "txtRegisteredUnder", txtUnderFactoryReg.Text)
        SetCrText(crESICReg, "txtLicenceNo", txtFactoryLicNo.Text)
        SetCrText(crESICReg, "txtLicdate", mskLicDate.Text)
        SetCrText(crESICReg, "txtLICAuth", txtLicIssuingAuthority.Text)
        SetCrText(crESICReg, "txtCommercialDate", mskCommercialTaxNo.Text)
        SetCrText(crESICReg, "txtCommercialIA", txtCommercialIssuingAuthority.Text)
        SetCrText(crESICReg, "txtStateSalesDate", mskSalesTaxDate.Text)
        SetCrText(crESICReg, "txtSalesTaxIA", txtSalesIssuingAuthority.Text)
        SetCrText(crESICReg, "txtCentralSalesDate", mskCentralTaxNo.Text)
        SetCrText(crESICReg, "txtAnyOtherdate", mskOtherTaxDate.Text)
        SetCrText(crESICReg, "txtAnyotherIA", OtherTaxIssuingAuthority.Text)
        SetCrText(crESICReg, "txtMaxNoOfPerson", txtNoofPersona.Text)
        SetCrText(crESICReg, "txtPowerUser", txtPowerUsedOrNot.Text)
        SetCrText(crESICReg, "txtFactoryLicno", txtLicIssuedUnder2m.Text)
        SetCrText(crESICReg, "txtPowerConnectionNo", txtPowerConnectionNo.Text)
        SetCrText(crESICReg, "txtSanctionedPower", txtSanctionesPowerLoad.Text)
        SetCrText(crESICReg, "txtPowerIssuingAuth", txtPowerIssuingAuthority.Text)
        SetCrText(crESICReg, "txtPublicCo", txtFactoryNature.Text)

        ' The directors grid fills at most seven report slots, one per row in order. Rows past the
        ' seventh never print. With fewer rows, the unused slots are not set here, so they keep
        ' whatever the report already held. Columns are 0 name, 1 designation and 2 address.
        If (sprPropriterDetails_Sheet1.RowCount >= 1) Then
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
        If (sprPropriterDetails_Sheet1.RowCount >= 7) Then
            SetCrText(crESICReg, "txtDirName7", sprPropriterDetails_Sheet1.Cells(6, 0).Text)
            SetCrText(crESICReg, "txtDirDesignation7", sprPropriterDetails_Sheet1.Cells(6, 1).Text)
            SetCrText(crESICReg, "txtDirAddr7", sprPropriterDetails_Sheet1.Cells(6, 2).Text)
        End If

        ' Branch offices work like the directors grid but with five slots. Columns are 0 address,
        ' 1 employee count, 2 fax, 3 function and 4 name. Changing the grid's column order moves
        ' values into the wrong report fields.
        If (sprOfficeDetails_Sheet1.RowCount >= 1) Then
            SetCrText(crESICReg, "txtPRAddr1", sprOfficeDetails_Sheet1.Cells(0, 0).Text)
            SetCrText(crESICReg, "txtNoOfEmployees1", sprOfficeDetails_Sheet1.Cells(0, 1).Text)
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
        SetCrText(crESICReg, "txtBusinessThroughContractor", txtWorkCarriedThoroughContractor.Text)
        SetCrText(crESICReg, "txtContractorBussNature", txtContractorbussNature.Text)
        SetCrText(crESICReg, "txtEPFCode", txtEPFCodeNo.Text)
        SetCrText(crESICReg, "txtEPFIssuAuth", txtEPFissuingAuthority.Text)


        ' Unlike the grids above, there is no row count check here. This relies on the employee
        ' count sheet always having at least three rows. Column 0 is never printed. Columns 1–3
        ' and 4–6 form two male, female and total groups. Totals are copied as shown, not added up
        ' here, so the report shows whatever the grid holds.
        SetCrText(crESICReg, "txtMaleEmp1", sprNoofEmployees_Sheet1.Cells(0, 1).Text)
        SetCrText(crESICReg, "txtFemaleEmp1", sprNoofEmployees_Sheet1.Cells(0, 2).Text)
        SetCrText(crESICReg, "txtTotal1", sprNoofEmployees_Sheet1.Cells(0, 3).Text)
        SetCrText(crESICReg, "txtMale11", sprNoofEmployees_Sheet1.Cells(0, 4).Text)
        SetCrText(crESICReg, "txtFemale11", sprNoofEmployees_Sheet1.Cells(0, 5).Text)
        SetCrText(crESICReg, "txtTotal11", sprNoofEmployees_Sheet1.Cells(0, 6).Text)

        SetCrText(crESICReg, "txtMaleEmp2", sprNoofEmployees_Sheet1.Cells(1, 1).Text)
        SetCrText(crESICReg, "txtFemaleEmp2", sprNoofEmployees_Sheet1.Cells(1, 2).Text)
        SetCrText(crESICReg, "txtTotal2", sprNoofEmployees_Sheet1.Cells(1, 3).Text)
        SetCrText(crESICReg, "txtMale12", sprNoofEmployees_Sheet1.Cells(1, 4).Text)
        SetCrText(crESICReg, "txtFemale12", sprNoofEmployees_Sheet1.Cells(1, 5).Text)
        SetCrText(crESICReg, "txtTotal12", sprNoofEmployees_Sheet1.Cells(1, 6).Text)

        SetCrText(crESICReg, "txtMaleEmp3", sprNoofEmployees_Sheet1.Cells(2, 1).Text)
        SetCrText(crESICReg, "txtFemaleEmp3", sprNoofEmployees_Sheet1.Cells(2, 2).Text)
        SetCrText(crESICReg, "txtTotal3", sprNoofEmployees_Sheet1.Cells(2, 3).Text)
        SetCrText(crESICReg, "txtMale13", sprNoofEmployees_Sheet1.Cells(2, 4).Text)
        SetCrText(crESICReg, "txtFemale13", sprNoofEmployees_Sheet1.Cells(2, 5).Text)
        SetCrText(crESICReg, "txtTotal13", sprNoofEmployees_Sheet1.Cells(2, 6).Text)

        ' The wages sheet is likewise read without a row check and must have at least two rows.
        ' Column 0 is not printed.
        SetCrText(crESICReg, "txtTotalWages1", sprwages_Sheet1.Cells(0, 1).Text)
        SetCrText(crESICReg, "txtEmpBelow100001", sprwages_Sheet1.Cells(0, 2).Text)

        SetCrText(crESICReg, "txtTotalWages2", sprwages_Sheet1.Cells(1, 1).Text)
        SetCrText(crESICReg, "txtEmpBelow100002", sprwages_Sheet1.Cells(1, 2).Text)

        SetCrText(crESICReg, "txtFirstDate", mskFirstDate.Text)

        ' The verification block reads only text boxes, so a blank entry prints blank rather than
        ' stopping the report.
        SetCrText(crESICReg, "txtDate", mskVerificationDate.Text)
        SetCrText(crESICReg, "txtPlace", txtVerificationPlace.Text)
        SetCrText(crESICReg, "txtNameSignature", txtVerificationName.Text)
        SetCrText(crESICReg, "txtDesignation", txtVerificationDesignation.Text)

    End Sub

End Class
