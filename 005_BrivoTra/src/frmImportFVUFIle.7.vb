Imports FarPoint.Win.Spread.CellType
Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one challan record of a non-salary (26Q) return, read by position like the salary
    ''' and TCS challans. Field 20 is the section code. Sections 94C and 94I do not say which kind
    ''' of contract or rent was paid, so those challans go to the challan grid, with the kind to be
    ''' chosen in column 1, and their deductees follow them into the deductee grid; the second click
    ''' on Import saves them. Any other challan is added to dtChallan at once, and the nature,
    ''' description and section it sets are carried into its deductee records.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields As Object)
        Try
            Dim strSection As String = FVUFields(20).ToString.Trim
            Dim strDate As String = Strings.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)

            If strSection = "94C" Or strSection = "94I" Then
                blnLoadChallanInSpread = True
                If intChallanRow >= sprChallanDetails_Sheet1.RowCount - 1 Then
                    sprChallanDetails_Sheet1.RowCount = sprChallanDetails_Sheet1.RowCount + 1
                End If
                Dim cboNature As New ComboBoxCellType
                If strSection = "94C" Then
                    cboNature.Items = New String() {"Payment to Contractor in the case of Advertising Contracts", "Payment to Contractor other than an Advertising Contracts", "Payment to a Sub-contractor"}
                Else
                    cboNature.Items = New String() {"Rent of plant, machinery or equipment", "Rent of land, building or furniture to an IND & HUF", "Rent of land, building or furniture to other than IND & HUF"}
                End If
                With sprChallanDetails_Sheet1
                    .Cells(intChallanRow, 0).Text = strSection
                    .Cells(intChallanRow, 1).CellType = cboNature
                    .Cells(intChallanRow, 1).Locked = False
                    .Cells(intChallanRow, 2).Value = Val(FVUFields(21))
                    .Cells(intChallanRow, 3).Value = Val(FVUFields(22))
                    .Cells(intChallanRow, 4).Value = Val(FVUFields(23))
                    .Cells(intChallanRow, 5).Value = Val(FVUFields(24))
                    .Cells(intChallanRow, 6).Value = Val(FVUFields(25))
                    .Cells(intChallanRow, 7).Value = Val(FVUFields(26))
                    .Cells(intChallanRow, 8).Text = FVUFields(35)
                    .Cells(intChallanRow, 9).Text = FVUFields(15)
                    .Cells(intChallanRow, 10).Text = strDate
                    .Cells(intChallanRow, 11).Text = FVUFields(11)
                    .Cells(intChallanRow, 13).Text = FVUFields(13)
                End With
                ' The deductee rows that follow take intChallanRow - 1 as their challan index.
                intChallanRow = intChallanRow + 1
                Exit Sub
            End If

            blnLoadChallanInSpread = False
            strNarureOfPayment = strSection
            strPaymentDescription = Mid(EncodeNatureOfPayment(strSection) & "", 7)
            strSectionDetails = DecodeSectionCode(strSection)

            lnChallanID = IIf(IsDBNull(dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")), 0, dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")) + 1
            rChallan = dtChallan.NewRow
            rChallan("ChallanID") = lnChallanID
            rChallan("AssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rChallan("AY") = Strings.Left(strAY, 4)
            rChallan("ChallanNo") = "ITNS281"
            rChallan("ChallanDate") = strDate
            rChallan("SectionCode") = strSection
            rChallan("IncomeTax") = FVUFields(21)
            rChallan("Surcharge") = FVUFields(22)
            rChallan("EducationCess") = FVUFields(23)
            rChallan("Interest") = FVUFields(24)
            rChallan("Other") = FVUFields(25)
            rChallan("Total") = FVUFields(26)
            rChallan("TotalAsPerComputation") = FVUFields(26)
            rChallan("DateOfPayment") = strDate
            rChallan("ChqNo") = FVUFields(35)
            rChallan("ChqDate") = strDate
            rChallan("BSRCode") = FVUFields(15)
            rChallan("ChallanSrNo") = FVUFields(11)
            rChallan("Quarter") = strQuarter
            rChallan("BookEntry") = FVUFields(13)
            dtChallan.Rows.Add(rChallan)
        Catch ex As Exception
            Call LogError(ex.Message, "ReadChallanDetails", True)
        End Try
    End Sub

End Class
