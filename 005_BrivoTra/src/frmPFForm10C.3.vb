' Fills this form with the saved PF Form 10C record for the employee in intEmpAssesseeNo, read
' over the shared cnTpForms connection. One header row goes into text, masked and check boxes,
' then four child tables fill four grid sheets. All five queries reuse the class-level StrSql,
' sqlCmdTPForms and sqlReaderTPForms in strict sequence, each reader closed before the next
' ExecuteReader. cnTpForms must already be open and intEmpAssesseeNo set before LoadForm10C is
' called, and every exit path clears the change flags and restores the cursor.
Imports System.Data.SqlClient

Partial Public Class frmPFForm10C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every part of Form 10C for one employee; any exception stops the remaining queries, so
    ''' later grids stay as they were, and the Finally block still runs.
    ''' </summary>
    Private Sub LoadForm10C()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The employee number is passed as a parameter rather than joined into the SQL text,
            ' and the same pattern repeats for each table below.
            StrSql = "Select * From [PF Form 10C] Where EmployeeAssesseeNo=@EmpAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpAssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first header row is used; if none exists, every header control keeps
            ' whatever text it already had.
            If sqlReaderTPForms.Read Then
                ' Each IIf turns a DBNull column into an empty string before it reaches the
                ' control, because a DBNull cannot be shown as text. IIf evaluates both branches,
                ' so Item is read twice per field.
                txtGroupNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GroupNo")), "", sqlReaderTPForms.Item("GroupNo"))
                txtSrialNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SerialNo")), "", sqlReaderTPForms.Item("SerialNo"))
                cboMemberName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MemberName")), "", sqlReaderTPForms.Item("MemberName"))
                mskDOB.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Dob")), "", sqlReaderTPForms.Item("Dob"))
                txtfatherName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("FatherName")), "", sqlReaderTPForms.Item("FatherName"))
                txtHusbandName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HusbandName")), "", sqlReaderTPForms.Item("HusbandName"))
                ' Only the establishment name has doubled apostrophes turned back into single
                ' ones, so a stored O''Neil shows as O'Neil; other fields appear exactly as
                ' stored.
                txtEsttName.Text = Replace(IIf(IsDBNull(sqlReaderTPForms.Item("EstblishmentName")), "", sqlReaderTPForms.Item("EstblishmentName")), "''", "'")
                txtEsttAddr1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttAddr1")), "", sqlReaderTPForms.Item("EsttAddr1"))
                txtEsttAddr2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttAddr2")), "", sqlReaderTPForms.Item("EsttAddr2"))
                txtSRO.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SROCode")), "", sqlReaderTPForms.Item("SROCode"))
                txtEsttCode.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttCode")), "", sqlReaderTPForms.Item("EsttCode"))
                txtPFAccNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFAccountNo")), "", sqlReaderTPForms.Item("PFAccountNo"))
                ' The column names here, such as LaevingDate, must match the table as spelled;
                ' changing them breaks the lookup at run time.
                mskLeavingDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("LaevingDate")), "", sqlReaderTPForms.Item("LaevingDate"))
                txtLeavingReason.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReasonForLeaving")), "", sqlReaderTPForms.Item("ReasonForLeaving"))
                txtTelNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TelNo")), "", sqlReaderTPForms.Item("TelNo"))
                txtMobile.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Mobno")), "", sqlReaderTPForms.Item("Mobno"))
                txtAddressName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AddressName")), "", sqlReaderTPForms.Item("AddressName"))
                txtAddressFather.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AddressFather")), "", sqlReaderTPForms.Item("AddressFather"))
                txtAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address3")), "", sqlReaderTPForms.Item("Address3"))
                txtAddress4.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address4")), "", sqlReaderTPForms.Item("Address4"))
                txtAddress5.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address5")), "", sqlReaderTPForms.Item("Address5"))
                txtPinCode.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PinCode")), "", sqlReaderTPForms.Item("PinCode"))
                ' A null flag is treated as 0, so the box is ticked only when the stored value
                ' equals 1; any other value, 2 for example, leaves it unticked.
                If IIf(IsDBNull(sqlReaderTPForms.Item("AcceptLieuOfWithdrawal")), 0, sqlReaderTPForms.Item("AcceptLieuOfWithdrawal")) = 1 Then
                    chlAcceptLieuWithdrawal.Checked = True
                Else
                    chlAcceptLieuWithdrawal.Checked = False
                End If

                mskDateofDeath.Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateOfDeath")), "", sqlReaderTPForms.Item("DateOfDeath"))

                ' Same null-as-0, only-1-ticks rule as the withdrawal flag above.
                If IIf(IsDBNull(sqlReaderTPForms.Item("PostalModeRemitance")), 0, sqlReaderTPForms.Item("PostalModeRemitance")) = 1 Then
                    chkPostalRemittance.Checked = True
                Else
                    chkPostalRemittance.Checked = False
                End If

                ' Same rule again. The two remittance boxes are set independently, so both can end
                ' up ticked if both columns hold 1.
                If IIf(IsDBNull(sqlReaderTPForms.Item("AccountPayeeRemittance")), 0, sqlReaderTPForms.Item("AccountPayeeRemittance")) = 1 Then
                    chkAccountPayeeRemittance.Checked = True
                Else
                    chkAccountPayeeRemittance.Checked = False
                End If

                txtSBAccNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SBAccountNo")), "", sqlReaderTPForms.Item("SBAccountNo"))
                txtBankName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BankName")), "", sqlReaderTPForms.Item("BankName"))
                txtBranchName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BranchName")), "", sqlReaderTPForms.Item("BranchName"))
                txtBankAddr.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BranchAddr")), "", sqlReaderTPForms.Item("BranchAddr"))
                txtPPONo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PPONO")), "", sqlReaderTPForms.Item("PPONO"))
                txtEPSIssued.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPSIssued")), "", sqlReaderTPForms.Item("EPSIssued"))
                mskDate1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Date1")), "", sqlReaderTPForms.Item("Date1"))
                ' Amount columns fall back to 0 instead of an empty string, so a missing amount
                ' shows as "0" in the text box.
                txtAdvancedRs.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AdvancedRS")), 0, sqlReaderTPForms.Item("AdvancedRS"))
                txtAdvancedRsInWords.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AdvancedRsInWord")), "", sqlReaderTPForms.Item("AdvancedRsInWord"))
                txtWagesOn111595.Text = IIf(IsDBNull(sqlReaderTPForms.Item("WagesOn151195")), 0, sqlReaderTPForms.Item("WagesOn151195"))
                txtWagesOnExit.Text = IIf(IsDBNull(sqlReaderTPForms.Item("WagesOnExit")), 0, sqlReaderTPForms.Item("WagesOnExit"))
                txtPeriodOfContributoryService.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PeriodOfContributoryService")), "", sqlReaderTPForms.Item("PeriodOfContributoryService"))
                txtyear.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Year")), "", sqlReaderTPForms.Item("Year"))
                txtMonth.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MonthName")), "", sqlReaderTPForms.Item("MonthName"))
                txtNoOfDays.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoofDays")), "", sqlReaderTPForms.Item("NoofDays"))
                txtCommissionerRs.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CommissionerRs")), 0, sqlReaderTPForms.Item("CommissionerRs"))
                txtPINo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PINo")), "", sqlReaderTPForms.Item("PINo"))
                mskAdvancedDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AdnacedDate")), "", sqlReaderTPForms.Item("AdnacedDate"))
                txtMONo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MONo")), "", sqlReaderTPForms.Item("MONo"))
                txtPassedPaymentRS.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PassedpaymentRs")), 0, sqlReaderTPForms.Item("PassedpaymentRs"))
                txtPassPaymentInWords.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PassedPaymentInWords")), "", sqlReaderTPForms.Item("PassedPaymentInWords"))
                txtMOCommission.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MOCommission")), 0, sqlReaderTPForms.Item("MOCommission"))
                txtNetAmountPaidBtMo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NetAmountPaidByMO")), 0, sqlReaderTPForms.Item("NetAmountPaidByMO"))
                txtCashCequeNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CashChequeNo")), "", sqlReaderTPForms.Item("CashChequeNo"))
                mskCashDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CashChequeDate")), "", sqlReaderTPForms.Item("CashChequeDate"))
                txtPensionControlNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PensionControlNo")), "", sqlReaderTPForms.Item("PensionControlNo"))
                mskPensionIssued.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PensionIssuedOn")), "", sqlReaderTPForms.Item("PensionIssuedOn"))
            End If
            ' The reader must be closed here because a connection allows only one open reader, and
            ' the next ExecuteReader on cnTpForms would fail otherwise.
            sqlReaderTPForms.Close()
            StrSql = "Select * From [PF Form 10C Claimant Details] Where EmployeeAssesseeNo=@EmpAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpAssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With no rows the grid is left untouched; existing rows are not cleared before
            ' filling.
            If sqlReaderTPForms.HasRows Then
                Dim i As Integer = 0
                While sqlReaderTPForms.Read
                    ' The sheet grows one row at a time so that a blank row always stays after the
                    ' last filled one. With 3 rows, indexes 0 and 1 fill without growth; at i = 2,
                    ' 2 >= 2 grows it to 4, leaving row 3 empty.
                    If i >= (sprClaimantsDetails_Sheet1.RowCount - 1) Then sprClaimantsDetails_Sheet1.RowCount = sprClaimantsDetails_Sheet1.RowCount + 1
                    ' Column 0 holds the claimant name and column 1 the relationship, matching the
                    ' order the grid shows.
                    sprClaimantsDetails_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")), "", sqlReaderTPForms.Item("Name"))
                    sprClaimantsDetails_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RelationShip")), "", sqlReaderTPForms.Item("RelationShip"))
                    i = i + 1
                End While
            End If
            sqlReaderTPForms.Close()

            ' Family members fill four columns: name, date of birth, relationship and guardian
            ' name. The same growth rule keeps one spare row at the end.
            StrSql = "Select * From [PF Form 10C Family details] Where EmployeeAssesseeNo=@EmpAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpAssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                Dim i As Integer = 0
                While sqlReaderTPForms.Read
                    ' Same spare-row rule as the claimant grid, applied to the family sheet.
                    If i >= (sprFamilyMembers_Sheet1.RowCount - 1) Then sprFamilyMembers_Sheet1.RowCount = sprFamilyMembers_Sheet1.RowCount + 1
                    sprFamilyMembers_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")), "", sqlReaderTPForms.Item("Name"))
                    sprFamilyMembers_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DOB")), "", sqlReaderTPForms.Item("DOB"))
                    sprFamilyMembers_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RelationShip")), "", sqlReaderTPForms.Item("RelationShip"))
                    sprFamilyMembers_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GuardianName")), "", sqlReaderTPForms.Item("GuardianName"))
                    i = i + 1
                End While
            End If
            sqlReaderTPForms.Close()

            ' Nominee rows use the same four-column layout as the family grid, but go to their own
            ' sheet.
            StrSql = "Select * From [PF Form 10C Nominee Details] Where EmployeeAssesseeNo=@EmpAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpAssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                Dim i As Integer = 0
                While sqlReaderTPForms.Read
                    ' Same spare-row rule, applied to the nominee sheet.
                    If i >= (sprNominee_Sheet1.RowCount - 1) Then sprNominee_Sheet1.RowCount = sprNominee_Sheet1.RowCount + 1
                    sprNominee_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")), "", sqlReaderTPForms.Item("Name"))
                    sprNominee_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DOB")), "", sqlReaderTPForms.Item("DOB"))
                    sprNominee_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RelationShip")), "", sqlReaderTPForms.Item("RelationShip"))
                    sprNominee_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GuardianName")), "", sqlReaderTPForms.Item("GuardianName"))
                    i = i + 1
                End While
            End If
            sqlReaderTPForms.Close()

            ' The fourth child table fills a two-column name and relationship grid, laid out like
            ' the claimant grid.
            StrSql = "Select * From [PF Form 10C Claimants After 58Year] Where EmployeeAssesseeNo=@EmpAssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmpAssesseeNo", intEmpAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                Dim i As Integer = 0
                While sqlReaderTPForms.Read
                    ' Same spare-row rule, applied to the after-58 claimant sheet.
                    If i >= (sprClaimantAfter58_Sheet1.RowCount - 1) Then sprClaimantAfter58_Sheet1.RowCount = sprClaimantAfter58_Sheet1.RowCount + 1
                    sprClaimantAfter58_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")), "", sqlReaderTPForms.Item("Name"))
                    sprClaimantAfter58_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RelationShip")), "", sqlReaderTPForms.Item("RelationShip"))
                    i = i + 1
                End While
            End If
            sqlReaderTPForms.Close()

        Catch ex As Exception
            ' Any failure in the five queries is passed to LogError along with this method's name,
            ' and the form stays partly filled.
            LogError(ex.Message, "LoadForm10C", True)
        Finally
            ' Filling the controls can raise their change events, so all five flags are cleared
            ' afterwards and a freshly loaded form counts as unedited.
            blnFormChanged = False
            blnClaimant58changed = False
            blnClaimantsChanged = False
            blnNomineeDetailsChanged = False
            blnFamilydetailsChanged = False
            ' The shared SQL text and command are released so that no later code reuses this query
            ' by mistake.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' If an exception struck while a reader was open, this closes it so the connection can
            ' run its next command; on the normal path the reader is already closed, and closing
            ' it again does nothing.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            ' The wait cursor set at the start is always undone here, even after an error.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
