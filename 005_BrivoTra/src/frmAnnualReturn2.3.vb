' Shows, fills and totals one employee's annual contribution return in a form whose grid has month
' rows 0–11 and a totals row 12. The Load handler fills the state, year, employee and region lists
' and writes month labels into grid column 0. LoadAnnualReturn2 reads the saved header fields and
' monthly rows for the selected employee, year and assessee. FillFormMonthlyPaymentDetails
' replaces the monthly figures with salary records, and ClearFormAnnualReturn resets the form.
' Both loaders match database rows to grid rows by the column 0 month label, so that column must
' be labelled first. Each method shares StrSql, the TPForms command and reader, and the change
' flags.
Imports TaxProUpdate
Imports FarPoint.Win.Spread
Imports System.IO
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Xml

Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads two tables for the selected employee, the assessee and the year's first four
    ''' characters. The first header row goes into the text boxes, and monthly rows go into grid
    ''' rows matched by month label.
    ''' </summary>
    Private Sub LoadAnnualReturn2()
        Try
            Dim lngEmpID As Long
            ' The selected item is a row of the EmployeeList table bound in Load, so indexing by
            ' "EmployeeID" reads that column; with no selection (index -1) Items.Item throws and
            ' the Catch logs it.
            lngEmpID = CType(cboEmployeeList.Items.Item(cboEmployeeList.SelectedIndex), Object)("EmployeeID")

            adBasicInfo = Nothing
            ' Clearing before Fill keeps the previous employee's rows from staying in Tables(0).
            dsBasicInfo.Clear()
            StrSql = "Select * From [AnnualReturn2BasicInfo] Where AssesseeNo=@AssesseeNo And FinancialYear=@FinancialYear And EmployeeID=@EmployeeID"
            adBasicInfo = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adBasicInfo.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' Only the year text's first four characters identify the year, e.g. a text starting
            ' "2023" is queried as "2023".
            adBasicInfo.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adBasicInfo.SelectCommand.Parameters.AddWithValue("@EmployeeID", lngEmpID)
            adBasicInfo.Fill(dsBasicInfo, "BasicInfo")
            ' Only row 0 is used; with no row every control keeps its previous value and
            ' lblYearRange is not refreshed.
            If dsBasicInfo.Tables(0).Rows.Count > 0 Then
                lblYearRange.Text = Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4) & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                mskCurrencyPeriodFrom.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("CurrencyPeriodFrom")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("CurrencyPeriodFrom"))
                mskCurrncyPeriodTo.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("CurrencyPeriodTo")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("CurrencyPeriodTo"))
                txtAccountNo.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("AccountNo")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("AccountNo"))
                txtFatherName.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("FatherName")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("FatherName"))
                txtEstablishmentName.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("EstablishmentName")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("EstablishmentName"))
                txtEsttAddr1.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("EsttAddr1")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("EsttAddr1"))
                txtEsttAddr2.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("EsttAddr2")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("EsttAddr2"))
                txtStatutoryRate.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("StatutoryRate")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("StatutoryRate"))
                txtVoluntaryRate.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("VoluntaryRate")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("VoluntaryRate"))
                mskLeavingDate.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("LeavingDate")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("LeavingDate"))
                mskReasonForLeaving.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("ReasonForLeaving")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("ReasonForLeaving")).ToString.Trim
                ' Unlike the other fields, a missing TotalContribution shows as 0 rather than
                ' empty text.
                txtCertifiedRs.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("TotalContribution")) = True, 0, dsBasicInfo.Tables(0).Rows(0).Item("TotalContribution"))
                Me.txtAcN.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("AccNo")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("AccNo"))
                mskVerificationDate.Text = IIf(IsDBNull(dsBasicInfo.Tables(0).Rows(0).Item("CertifiedDate")) = True, "", dsBasicInfo.Tables(0).Rows(0).Item("CertifiedDate"))
            End If

            ad = Nothing
            ' Same reset as the header dataset, so only this employee's contribution rows are
            ' searched below.
            dsAnuualReturn.Clear()
            StrSql = "Select * From [Annual Return Contribution Info] Where AssesseeNo=@AssesseeNo And FY=@FY And EmployeeID=@EmployeeID Order By SrNo"
            ad = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ad.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ad.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ad.SelectCommand.Parameters.AddWithValue("@EmployeeID", lngEmpID)
            ad.Fill(dsAnuualReturn, "ContributionDetails")
            If dsAnuualReturn.Tables(0).Rows.Count > 0 Then
                Dim intRowCount As Integer
                ' Only rows 0–11 hold months; row 12 is the totals row kept by CellChanged.
                For intRowCount = 0 To 11
                    ' The filter is built from the row's month label, e.g.
                    ' ContributionMonth='APR'. With no match, that grid row keeps whatever it
                    ' held, and with duplicates only the first match is used.
                    If dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'").Length > 0 Then
                        ' Columns 1 to 7 come from AmountOfWages, EPF, EPFDiff, PensionFund,
                        ' RefAdv, NoofServiceDays and Remarks; missing numbers become 0 and
                        ' missing remarks empty text.
                        sprContribution_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("AmountOfWages")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("AmountOfWages"))
                        sprContribution_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("EPF")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("EPF"))
                        sprContribution_Sheet1.Cells(intRowCount, 3).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("EPFDiff")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("EPFDiff"))
                        sprContribution_Sheet1.Cells(intRowCount, 4).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("PensionFund")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("PensionFund"))
                        sprContribution_Sheet1.Cells(intRowCount, 5).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("RefAdv")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("RefAdv"))
                        sprContribution_Sheet1.Cells(intRowCount, 6).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("NoofServiceDays")) = True, 0, dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("NoofServiceDays"))
                        sprContribution_Sheet1.Cells(intRowCount, 7).Text = IIf(IsDBNull(dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("Remarks")) = True, "", dsAnuualReturn.Tables(0).Select("ContributionMonth='" & sprContribution_Sheet1.Cells(intRowCount, 0).Text & "'")(0).Item("Remarks"))
                    End If
                Next
            End If

        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadAnnualReturn2", True)
        Finally
            ' The Finally block runs on success and on error, resetting the shared SQL globals.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            ' Clearing both flags after loading means the values just written are not counted as
            ' user changes.
            blnFormChanged = False
            BlnContributionChanged = False

        End Try
    End Sub
    ''' <summary>
    ''' After the user confirms, overwrites the grid's monthly figures with wages and PF from
    ''' Monthly Salary Details and derives the split columns from the wages.
    ''' </summary>
    Private Sub FillFormMonthlyPaymentDetails()
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim estr As String
            estr = "This will clear the Contribution details for -" & UCase(Me.cboEmployeeList.Text) & " and load from Monthly Payment details." & vbCr & vbLf & "Do you want to continue?"
            Dim resResult As MsgBoxResult
            resResult = MsgBox(estr, vbYesNo)
            ' Exit Sub inside Try still runs Finally, so the cursor is restored;
            ' BlnContributionChanged stays unset on this path.
            If resResult = MsgBoxResult.No Then Exit Sub

            Dim Monad As New SqlClient.SqlDataAdapter
            Dim monds As New DataSet
            Dim dtMonthlyPayDetails As DataTable
            ' Clears data only (last argument True) from column 1 across the non-empty extent, so
            ' the month labels in column 0 survive as lookup keys.
            sprContribution_Sheet1.ClearRange(0, 1, sprContribution_Sheet1.NonEmptyRowCount, sprContribution_Sheet1.NonEmptyColumnCount, True)
            StrSql = "Select Wages,PF,SalMonth From [Monthly Salary Details] Where DeductorAssesseeNo=@AssesseeNo And FY=@FY  " & "And EmployeeID=@EmployeeID"
            Monad = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            Monad.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            Monad.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' Here the EmployeeID is sent as a string, unlike the Long used in LoadAnnualReturn2.
            Monad.SelectCommand.Parameters.AddWithValue("@EmployeeID", Me.cboEmployeeList.Items.Item(Me.cboEmployeeList.SelectedIndex)("EmployeeID").ToString)
            Monad.Fill(monds, "ContributionDetail")
            If monds.Tables(0).Rows.Count > 0 Then

                Dim monthrowcnt As Integer
                For monthrowcnt = 0 To 11
                    ' Salary rows are matched on SalMonth against the same month labels used for
                    ' ContributionMonth.
                    If monds.Tables(0).Select("SalMonth='" & sprContribution_Sheet1.Cells(monthrowcnt, 0).Text & "'").Length > 0 Then
                        sprContribution_Sheet1.Cells(monthrowcnt, 1).Text = IIf(IsDBNull(monds.Tables(0).Select("SalMonth='" & sprContribution_Sheet1.Cells(monthrowcnt, 0).Text & "'")(0).Item("Wages")) = True, 0, monds.Tables(0).Select("SalMonth='" & sprContribution_Sheet1.Cells(monthrowcnt, 0).Text & "'")(0).Item("Wages"))
                        sprContribution_Sheet1.Cells(monthrowcnt, 2).Text = IIf(IsDBNull(monds.Tables(0).Select("SalMonth='" & sprContribution_Sheet1.Cells(monthrowcnt, 0).Text & "'")(0).Item("PF")) = True, 0, monds.Tables(0).Select("SalMonth='" & sprContribution_Sheet1.Cells(monthrowcnt, 0).Text & "'")(0).Item("PF"))
                        ' Column 3 is the rate share minus the column 4 share, each rounded
                        ' separately. With wages 10000 and a rate of 12 this gives 1200 − 833 =
                        ' 367. Math.Round rounds exact halves to the even integer.
                        sprContribution_Sheet1.Cells(monthrowcnt, 3).Text = Math.Round(((dblBranchPFContributionRate / 100) * Val(sprContribution_Sheet1.Cells(monthrowcnt, 1).Text))) - Math.Round(0.0833 * Val(sprContribution_Sheet1.Cells(monthrowcnt, 1).Text))
                        ' Column 4 is 8.33% of wages, rounded: 10000 gives 833, so columns 3 and 4
                        ' together equal the rounded rate share.
                        sprContribution_Sheet1.Cells(monthrowcnt, 4).Text = Math.Round(0.0833 * Val(sprContribution_Sheet1.Cells(monthrowcnt, 1).Text))
                        ' Columns 5 and 6 are set to 0; column 7 stays empty from the ClearRange
                        ' above.
                        sprContribution_Sheet1.Cells(monthrowcnt, 5).Text = 0
                        sprContribution_Sheet1.Cells(monthrowcnt, 6).Text = 0
                    End If
                Next
            End If
            ' Set even when no salary rows matched, because the grid was cleared either way.
            BlnContributionChanged = True

        Catch ex As Exception
            Errors.LogError(ex.Message, "FillFormMonthlyPaymentDetails", True)
        Finally

            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Defaults the currency period to 1 April of the start year through 31 March of the end year
    ''' as ddMMyyyy digits. For a year text starting 2023 and ending 2024 this gives "01042023" and
    ''' "31032024".
    ''' </summary>
    Private Sub ClearFormAnnualReturn()
        mskCurrencyPeriodFrom.Text = "0104" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
        mskCurrncyPeriodTo.Text = "3103" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
        ' This label uses " - " with spaces, while LoadAnnualReturn2 writes it without spaces.
        lblYearRange.Text = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & " - " & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
        txtVoluntaryRate.Text = Nothing
        mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
        mskLeavingDate.Text = ""
        mskReasonForLeaving.Text = Nothing
        txtCertifiedRs.Text = Nothing

        ' Clears grid data from column 1 onward, keeping the month labels.
        sprContribution_Sheet1.ClearRange(0, 1, sprContribution_Sheet1.NonEmptyRowCount, sprContribution_Sheet1.NonEmptyColumnCount, True)
    End Sub

    ''' <summary>
    ''' Recomputes the edited column's total in row 12 from rows 0–11 after any cell change.
    ''' </summary>
    Private Sub sprContribution_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprContribution_Sheet1.CellChanged
        Try
            ' Edits to the label column or to the totals row itself are ignored, so row 12 is
            ' never summed into itself.
            If e.Column = 0 Or e.Row = 12 Then Exit Sub
            ' The total restarts at 0 each time, so it always reflects the current cells rather
            ' than adding deltas.
            sprContribution_Sheet1.Cells(12, e.Column).Text = 0
            Dim introw As Integer
            For introw = 0 To 11
                ' Val reads only a leading number and returns 0 for other text. For example, 10000
                ' and 12000 in two months total 22000, while text-only Remarks add 0.
                sprContribution_Sheet1.Cells(12, e.Column).Text = Val(sprContribution_Sheet1.Cells(12, e.Column).Text) + Val(sprContribution_Sheet1.Cells(introw, e.Column).Text)
            Next
        Catch ex As Exception
            Errors.LogError(ex.Message, "sprContribution_Sheet1_CellChanged", True)
        End Try
    End Sub

    Private Sub frmAnnualReturn2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so a restored or resized window is maximized again whenever
        ' the form regains focus.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmAnnualReturn2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag stays True until the Finally block, covering every handler triggered while
            ' Load sets controls.
            blnFOrmLoadInprogress = True
            If blnApplyColorTheme = True Then
                ' Theme images are borrowed from controls on the frmAttaindenceRegForm instance.
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdBulkPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnFillFromPaymentDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCreatedbf.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCreateReturnFile.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnBulkMonPayDet.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            Dim AI As DataSet
            If blnUseStatewisePFandESICDetails = True Then

                ' States come from column 3 of whichever branch grid on frmOrganisationIndex is
                ' visible; blank cells are skipped and repeated states are added again.
                If frmOrganisationIndex.sprBranchInfo.Visible = True Then
                    For irow As Integer = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(irow, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(irow, 3).Text)
                        End If
                    Next
                Else
                    For irow As Integer = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(irow, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(irow, 3).Text)
                        End If
                    Next
                End If
            End If
            ' Called before a state is selected, so the state change handler below runs after it.
            Call LoaddataromAI()
            ' Setting index 0 raises SelectedIndexChanged; with no states the handler is called
            ' directly, so it runs in both cases.
            If cboState.Items.Count > 0 Then
                cboState.SelectedIndex = 0
            Else
                Call cboState_SelectedIndexChanged(sender, e)
            End If
            Me.cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' Selects the same position as the organisation form's year combo.
            Me.cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' Locked because the month labels are the keys both loaders match against.
            sprContribution_Sheet1.Columns.Get(0).Locked = True
            Me.mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
            Dim ad As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable
            ' Converts the masked text to a Date implicitly; text that is not a valid date throws,
            ' and the Catch skips the rest of the setup.
            Dim dtmskCurrencyPeriodFrom As Date = Me.mskCurrencyPeriodFrom.Text

            ' Lists employees of this deductor that have PF-applicable rows for the assessee,
            ' ordered by first name. Column 0 is an unnamed full-name expression, and in SQL
            ' Server any NULL name part makes it NULL.
            StrSql = "Select A.FirstName + ' ' + A.MiddleName + ' ' + A.LastName,A.EmployeeID,A.FatherName, B.PFAccountNo,B.PFApplicable From [EmployeeInfo] A Right Join " & _
                "(Select Distinct PFAccountNo,EmployeeID As EmpID,PFApplicable From [Employee PFVPF Details] Where DeductorAssesseeNo = @AssesseeNo And PFApplicable = 1 ) " & _
                "B On A.EmployeeID=B.EmpID  Where A.DeductorID = @DeductorID Order By A.FirstName"

            ad = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ad.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo.ToString)
            ad.SelectCommand.Parameters.AddWithValue("@DeductorID", intDeductorID.ToString)
            ad.Fill(ds, "EmployeeList")
            dt = ds.Tables("EmployeeList")
            Me.cboEmployeeList.DataSource = dt


            ' DisplayMember must use the server-generated name of the unnamed column 0.
            Me.cboEmployeeList.DisplayMember = dt.Columns(0).ColumnName

            ' Because the index is forced to 0 here, Load always takes the April branch below.
            Me.cboStartMonth.SelectedIndex = 0
            Dim srrApril() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
            Dim srrMarch() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

            ' The labels written here must equal the ContributionMonth and SalMonth values stored
            ' in the database, or no month rows will match.
            If Me.cboStartMonth.SelectedIndex = 0 Then
                For ictr As Integer = 0 To srrApril.Length - 1
                    sprContribution_Sheet1.Cells(ictr, 0).Text = srrApril(ictr).ToString
                Next
            ElseIf Me.cboStartMonth.SelectedIndex = 1 Then
                For ictr As Integer = 0 To srrMarch.Length - 1
                    sprContribution_Sheet1.Cells(ictr, 0).Text = srrMarch(ictr).ToString
                Next
            End If

            ' Val turns a non-numeric or empty registry value into 0. A value outside the
            ' control's Minimum–Maximum range throws and aborts the rest of Load.
            Me.NumTopMargin.Value = Val(BrivoTra.RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Annual Return 2 Top Margin"))
            Me.NumLeftMargin.Value = Val(BrivoTra.RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Annual Return 2 Left Margin"))

            Dim ds1 As New DataSet
            ' FileMode.Open needs RegionCode.xml in the startup folder; if it is missing, the
            ' exception goes to the Catch and the region list stays empty.
            Dim fs As New FileStream(Application.StartupPath & "/RegionCode.xml", FileMode.Open)
            ds1.Clear()
            ds1.ReadXml(fs)
            ' The first table read from the XML is bound, showing its Description column.
            Me.cboRegionOffice.DataSource = ds1.Tables(0)

            Me.cboRegionOffice.DisplayMember = "Description"

            fs.Close()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmAnnualReturn2_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            ' Cleared in Finally so the load flag never stays set after an error.
            blnFOrmLoadInprogress = False
        End Try
    End Sub

End Class
