' Fills the ESIC employer registration form from the database for the deductor whose number is
' held in TPFormMain.intDeductorAssesseeNo. LoadForm runs three queries one after another. Each
' query reuses the connection, command and reader fields kept on TPFormMain. The first reads one
' record into the single-value fields and the employee-count and wage grids, and the next two read
' every proprietor row and every office row into their grids. Database nulls become an empty
' string for text and 0 for counts and amounts, any failure is logged rather than raised, and the
' changed flag is cleared once loading ends.
Partial Public Class frmESICEmployerRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only and writes nothing back. Nothing is cleared before the queries run, so any
    ''' control without matching data keeps whatever it already showed.
    ''' </summary>
    Private Sub LoadForm()
        Try
            ' The deductor number is turned into text and placed in the query. All three queries
            ' use the same filter, so every grid and field describes one deductor.
            TPFormMain.StrSql = "Select * From [Employer ESIC Registration Form] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            ' ExecuteReader needs cnTpForms to be open already, because this method never opens
            ' it.
            TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
            ' This is a single Read, not a loop, so only the first matching record is used. With
            ' no match, every control below is left as it was.
            If (TPFormMain.sqlReaderTPForms.Read) Then

                ' Each field follows the same pattern: IIf picks an empty string when the column
                ' is DBNull and otherwise the column value, which becomes text on assignment. IIf
                ' evaluates both branches, so each column is read twice, which does not move the
                ' reader.
                txtEmployerCode.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EmployerCode")), "", TPFormMain.sqlReaderTPForms("EmployerCode"))
                txtFactoryName.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FactoryName")), "", TPFormMain.sqlReaderTPForms("FactoryName"))
                txtAddr1.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Addr1")), "", TPFormMain.sqlReaderTPForms("Addr1"))
                txtAddr2.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Addr2")), "", TPFormMain.sqlReaderTPForms("Addr2"))
                txtAddr3.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Addr3")), "", TPFormMain.sqlReaderTPForms("Addr3"))
                txtPINCode.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PinCode")), "", TPFormMain.sqlReaderTPForms("PinCode"))
                txtTelephoneNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("TelNo")), "", TPFormMain.sqlReaderTPForms("TelNo"))
                txtFaxNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FaxNo")), "", TPFormMain.sqlReaderTPForms("FaxNo"))
                txtEmailAddr.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("eMail")), "", TPFormMain.sqlReaderTPForms("eMail"))
                txtState.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("State")), "", TPFormMain.sqlReaderTPForms("State"))
                txtDistrict.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("District")), "", TPFormMain.sqlReaderTPForms("District"))
                txtMunicipalWard.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("MunicipalWard")), "", TPFormMain.sqlReaderTPForms("MunicipalWard"))
                txtPoliceStation.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PoliceStation")), "", TPFormMain.sqlReaderTPForms("PoliceStation"))
                txtTown.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("HudBastNo")), "", TPFormMain.sqlReaderTPForms("HudBastNo"))
                txtEsttOwned.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EsttOwned")), "", TPFormMain.sqlReaderTPForms("EsttOwned"))
                txtESICode.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ESICodeNo")), "", TPFormMain.sqlReaderTPForms("ESICodeNo"))
                txtEarClosingDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EarFactoryClosingDate")), "", TPFormMain.sqlReaderTPForms("EarFactoryClosingDate"))
                txtAccNo1.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("AccNo1")), "", TPFormMain.sqlReaderTPForms("AccNo1"))
                txtAccNo2.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("AccNo2")), "", TPFormMain.sqlReaderTPForms("AccNo2"))
                txtAccNo3.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("AccNo3")), "", TPFormMain.sqlReaderTPForms("AccNo3"))
                txtBankName1.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("BankName1")), "", TPFormMain.sqlReaderTPForms("BankName1"))
                txtBankName2.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("BankName2")), "", TPFormMain.sqlReaderTPForms("BankName2"))
                txtBankName3.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("BankName3")), "", TPFormMain.sqlReaderTPForms("BankName3"))
                txtITPAN.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ITPANNo")), "", TPFormMain.sqlReaderTPForms("ITPANNo"))
                txtITtan.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ITWard")), "", TPFormMain.sqlReaderTPForms("ITWard"))
                txtnatureOfWork.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("NatureOfWork")), "", TPFormMain.sqlReaderTPForms("NatureOfWork"))
                ' Masked date boxes get the stored value converted straight to text; no date
                ' formatting is applied here.
                mskCommencementDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("CommencementDate")), "", TPFormMain.sqlReaderTPForms("CommencementDate"))
                txtUnderFactoryReg.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("RegisteredUnderFactory")), "", TPFormMain.sqlReaderTPForms("RegisteredUnderFactory"))
                txtFactoryLicNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FactoryLicenseNo")), "", TPFormMain.sqlReaderTPForms("FactoryLicenseNo"))
                mskLicDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FactoryLicDate")), "", TPFormMain.sqlReaderTPForms("FactoryLicDate"))
                txtLicIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("LicIssuingAuthority")), "", TPFormMain.sqlReaderTPForms("LicIssuingAuthority"))
                mskCommercialTaxNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("COmmercialTaxDate")), "", TPFormMain.sqlReaderTPForms("COmmercialTaxDate"))
                txtCommercialIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("CommercialIssuningAuthority")), "", TPFormMain.sqlReaderTPForms("CommercialIssuningAuthority"))
                mskSalesTaxDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("SalesTaxDate")), "", TPFormMain.sqlReaderTPForms("SalesTaxDate"))
                txtSalesIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("SalesTaxissuingAuthority")), "", TPFormMain.sqlReaderTPForms("SalesTaxissuingAuthority"))
                mskCentralTaxNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("CentralTaxDate")), "", TPFormMain.sqlReaderTPForms("CentralTaxDate"))
                txtCentralTaxIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("CentralTaxIssuingAuthority")), "", TPFormMain.sqlReaderTPForms("CentralTaxIssuingAuthority"))
                mskOtherTaxDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("OtherTaxDate")), "", TPFormMain.sqlReaderTPForms("OtherTaxDate"))
                OtherTaxIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("OtherTaxIssuingAuthority")), "", TPFormMain.sqlReaderTPForms("OtherTaxIssuingAuthority"))
                ' Count and amount columns fall back to 0 instead of an empty string, so a missing
                ' figure still shows as 0.
                txtNoofPersona.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("MaxNoOfPersons")), 0, TPFormMain.sqlReaderTPForms("MaxNoOfPersons"))
                txtPowerUsedOrNot.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PowerUsedOrNot")), "", TPFormMain.sqlReaderTPForms("PowerUsedOrNot"))
                txtLicIssuedUnder2m.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("LicIssuedunder2m")), "", TPFormMain.sqlReaderTPForms("LicIssuedunder2m"))
                txtPowerConnectionNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PowerConnectionNo")), "", TPFormMain.sqlReaderTPForms("PowerConnectionNo"))
                txtSanctionesPowerLoad.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("SanctionedPowerLoad")), "", TPFormMain.sqlReaderTPForms("SanctionedPowerLoad"))
                txtPowerIssuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PowerIssuingAuthority")), "", TPFormMain.sqlReaderTPForms("PowerIssuingAuthority"))
                txtFactoryNature.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("NatureOfFactory")), "", TPFormMain.sqlReaderTPForms("NatureOfFactory"))
                txtWorkCarriedThoroughContractor.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("WorkCarriedThrouhContractor")), "", TPFormMain.sqlReaderTPForms("WorkCarriedThrouhContractor"))
                txtContractorbussNature.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorNatureOfWork")), "", TPFormMain.sqlReaderTPForms("ContractorNatureOfWork"))
                txtEPFCodeNo.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EPFCodeNo")), "", TPFormMain.sqlReaderTPForms("EPFCodeNo"))
                txtEPFissuingAuthority.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EPFIssuingAuthority")), "", TPFormMain.sqlReaderTPForms("EPFIssuingAuthority"))
                ' Employee grid layout: row 0 is the principal employer and row 1 the contractor.
                ' Columns 1 to 3 hold male, female and total, and columns 4 to 6 hold the same
                ' split for the drawing figures. Column 0 is never written here, and totals are
                ' loaded as stored, not recomputed from the male and female cells.
                sprNoofEmployees_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PrincipalEmployerMaleEmployees")), 0, TPFormMain.sqlReaderTPForms("PrincipalEmployerMaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PrincipalEmployerFemaleEmployees")), 0, TPFormMain.sqlReaderTPForms("PrincipalEmployerFemaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(0, 3).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PrincipalEmployerTotalEmployees")), 0, TPFormMain.sqlReaderTPForms("PrincipalEmployerTotalEmployees"))
                sprNoofEmployees_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorMaleEmployees")), 0, TPFormMain.sqlReaderTPForms("ContractorMaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorFemaleEmployees")), 0, TPFormMain.sqlReaderTPForms("ContractorFemaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(1, 3).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorTotalEmployees")), 0, TPFormMain.sqlReaderTPForms("ContractorTotalEmployees"))
                sprNoofEmployees_Sheet1.Cells(0, 4).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("DrawingMaleEmployees")), 0, TPFormMain.sqlReaderTPForms("DrawingMaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(0, 5).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("DrawingFemaleEmployees")), 0, TPFormMain.sqlReaderTPForms("DrawingFemaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(0, 6).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("DrawingTotal")), 0, TPFormMain.sqlReaderTPForms("DrawingTotal"))
                sprNoofEmployees_Sheet1.Cells(1, 4).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorDrawingMaleEmployees")), 0, TPFormMain.sqlReaderTPForms("ContractorDrawingMaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(1, 5).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorDrawingFemaleEmployees")), 0, TPFormMain.sqlReaderTPForms("ContractorDrawingFemaleEmployees"))
                sprNoofEmployees_Sheet1.Cells(1, 6).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorDrawingTotal")), 0, TPFormMain.sqlReaderTPForms("ContractorDrawingTotal"))
                ' The wage grid uses the same two rows, with total wages in column 1 and the
                ' below-10000 wage figure in column 2.
                sprwages_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("TotalWagesPrincipalEmployer")), 0, TPFormMain.sqlReaderTPForms("TotalWagesPrincipalEmployer"))
                sprwages_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("TotalWagesLessThan10000")), 0, TPFormMain.sqlReaderTPForms("TotalWagesLessThan10000"))
                sprwages_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorTotalWages")), 0, TPFormMain.sqlReaderTPForms("ContractorTotalWages"))
                sprwages_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContractorTotalWagesLessThan10000")), 0, TPFormMain.sqlReaderTPForms("ContractorTotalWagesLessThan10000"))
                mskFirstDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FirstDate")), "", TPFormMain.sqlReaderTPForms("FirstDate"))
                txtVerificationName.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("VerificationName")), "", TPFormMain.sqlReaderTPForms("VerificationName"))
                txtVerificationDesignation.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("VerificationDesignation")), "", TPFormMain.sqlReaderTPForms("VerificationDesignation"))
                mskVerificationDate.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("VerificationDate")), "", TPFormMain.sqlReaderTPForms("VerificationDate"))
                txtVerificationPlace.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("VerificationPlace")), "", TPFormMain.sqlReaderTPForms("VerificationPlace"))

            End If
            ' Must close before the next ExecuteReader. SqlClient allows only one open reader per
            ' connection unless multiple active result sets are enabled, and the shared reader
            ' field is about to be replaced.
            TPFormMain.sqlReaderTPForms.Close()

            ' A deductor can have many proprietor rows, so this query and the office query loop
            ' over every result instead of taking one.
            TPFormMain.StrSql = "Select * From [ESIC Proprieter Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
            ' HasRows only guards the loop. With no proprietor rows, the grid keeps its existing
            ' rows and text.
            If TPFormMain.sqlReaderTPForms.HasRows Then
                ' P is the grid row for the current record, counting from the top of the sheet.
                Dim P As Integer = 0
                Do While TPFormMain.sqlReaderTPForms.Read
                    ' Grows the sheet so one spare row always follows the last filled row.
                    ' Example: with RowCount 3, records at P=0 and P=1 fit. At P=2 the test 2 >= 2
                    ' is true, so RowCount becomes 4, row 2 is filled and row 3 stays empty. A
                    ' sheet starting with 0 rows also works, since P=0 >= -1 adds the first row.
                    If P >= sprPropriterDetails_Sheet1.RowCount - 1 Then sprPropriterDetails_Sheet1.RowCount += 1
                    ' Proprietor columns are name, designation and address in that order; nulls
                    ' show as empty text.
                    sprPropriterDetails_Sheet1.Cells(P, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PropriterName")), "", TPFormMain.sqlReaderTPForms("PropriterName"))
                    sprPropriterDetails_Sheet1.Cells(P, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Designation")), "", TPFormMain.sqlReaderTPForms("Designation"))
                    sprPropriterDetails_Sheet1.Cells(P, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Address")), "", TPFormMain.sqlReaderTPForms("Address"))
                    P = P + 1
                Loop
            End If
            TPFormMain.sqlReaderTPForms.Close()

            TPFormMain.StrSql = "Select * From [ESIC Office Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            ' Replaces the proprietor reader, which was closed just above, with the office reader
            ' on the same connection.
            TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
            If TPFormMain.sqlReaderTPForms.HasRows Then
                Dim P As Integer = 0
                Do While TPFormMain.sqlReaderTPForms.Read
                    ' Uses the same spare-row growth rule as the proprietor grid, applied to the
                    ' office sheet.
                    If P >= sprOfficeDetails_Sheet1.RowCount - 1 Then sprOfficeDetails_Sheet1.RowCount += 1
                    sprOfficeDetails_Sheet1.Cells(P, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("OfficeAddr")), "", TPFormMain.sqlReaderTPForms("OfficeAddr"))
                    ' The employee count uses 0 for null, and the other office columns use an
                    ' empty string.
                    sprOfficeDetails_Sheet1.Cells(P, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("NoofEmployees")), 0, TPFormMain.sqlReaderTPForms("NoofEmployees"))
                    sprOfficeDetails_Sheet1.Cells(P, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("TelNo")), "", TPFormMain.sqlReaderTPForms("TelNo"))
                    sprOfficeDetails_Sheet1.Cells(P, 3).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("OfficeFunction")), "", TPFormMain.sqlReaderTPForms("OfficeFunction"))
                    sprOfficeDetails_Sheet1.Cells(P, 4).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PersonResponsible")), "", TPFormMain.sqlReaderTPForms("PersonResponsible"))
                    P = P + 1
                Loop
            End If
        Catch ex As Exception
            ' Any exception, whether from a query or from a conversion partway through, is logged
            ' with the method name and swallowed. Fields filled before the failure stay on screen,
            ' and the caller gets no error.
            Errors.LogError(ex.Message, "LoadForm", True)
        Finally
            ' This runs after a failure as well as after success, so no query text or command is
            ' left in the shared TPFormMain fields for the next user of them.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            ' The office reader is closed only here, since the try block leaves it open. On the
            ' success path the other two readers were closed earlier, and closing an already
            ' closed SqlDataReader has no effect.
            TPFormMain.sqlReaderTPForms.Close()
            ' Set last, after every control and grid has been written, so the form starts out
            ' marked as unchanged however the load went.
            blnDataChanged = False
        End Try
    End Sub

End Class
