Imports System.Data.SqlClient
Imports System.Windows.Forms
Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the saved challan row matching the employer, assessment year, month and
    ''' challan chosen. When no row is saved, it loads the wage figures instead, under the new or
    ''' old rules by year and month.
    ''' </summary>
    Private Sub LoadData()

        ' Every step below runs inside this Try, so any failure ends in the logging Catch, and the
        ' Finally still restores the cursor and resets the flags.
        Try
            ' The status label is hidden before the query runs, and neither branch below turns it
            ' back on.
            lblStatus.Visible = False
            ' The wait cursor stays until the Finally block sets it back to the default, on
            ' success and on failure alike.
            Me.Cursor = Cursors.WaitCursor
            Dim strMnthWise(5) As String
            ' Split returns a new array, so the size declared above has no effect. The combo text
            ' must hold at least three "|" fields: field 0 is the challan sequence ID and field 2
            ' is the branch. With fewer fields, reading field 2 throws, and the Catch below logs
            ' it.
            strMnthWise = Split(cboChallanList1.Text, "|")
            ' The table name is bracketed because it contains spaces. All four filter values go in
            ' as parameters rather than being joined into the SQL text.
            StrSql = "Select * From [Employee Provident Fund Challan Details] Where AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month ANd ChallanSeqID=@ChallanSeqID"
            ' ExecuteReader below needs cnTpForms to be open already, because this method never
            ' opens or closes the connection.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The employer number comes from form-level state, so it must be set before LoadData
            ' is called.
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intChallanForEPFAssesseeNo)
            ' Only the first four characters of the year are matched, e.g. "2014-2015" is sent as
            ' "2014".
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
            ' The month is matched by the combo's text, not by its index, so the stored Month
            ' values must use the same wording as the combo items.
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            ' Trimming lets text such as "12 | x | Main" still match a stored ID of "12".
            sqlCmdTPForms.Parameters.AddWithValue("@ChallanSeqID", strMnthWise(0).ToString().Trim)
            ' The reader is kept in a form-level field so that the Finally block can close it on
            ' every path.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' If the split text has fewer than three fields, the next line throws, and the branch
            ' box is left empty here.
            txtChallanBranch.Text = ""
            ' The branch comes from the challan combo before the row check, so it is set whether
            ' or not a saved challan exists.
            txtChallanBranch.Text = strMnthWise(2).ToString().Trim()
            ' HasRows tells whether any row matched without moving past the first row, so the loop
            ' below still reads every row.
            If (sqlReaderTPForms.HasRows) Then
                ' The label is hidden again, so a saved challan never shows the status message.
                lblStatus.Visible = False
                ' If more than one row matches, each row overwrites the fields, and the last row
                ' read is what stays on screen.
                Do While sqlReaderTPForms.Read

                    ''FORM 1 COMMON INFO
                    txtEstablishmentCode.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EstablishmentCodeNo"))), "", sqlReaderTPForms.Item("EstablishmentCodeNo"))
                    ' IIf evaluates both of its value arguments, so the column is always read. The
                    ' Object it returns is converted to text when assigned.
                    txtAccountGroupNo.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AccountGroupNo"))), "", sqlReaderTPForms.Item("AccountGroupNo"))
                    ' A PaidBy value other than 1 or 2 checks neither option, so the cash/cheque
                    ' choice keeps whatever state it already had.
                    If Not IsDBNull(sqlReaderTPForms.Item("PaidBy")) Then
                        ' The stored value is compared as an Object against the integer cases. For
                        ' example, 1 selects cash and 2 selects cheque.
                        Select Case sqlReaderTPForms.Item("PaidBy")
                            Case 1
                                optCash.Checked = True
                            Case 2
                                optCheque.Checked = True
                        End Select
                    End If
                    ' The Month and Year fields come in pairs, with the employee share on the 1
                    ' and 2 boxes and the employer share on the other pair.
                    txtEmployeeShareMonth1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeShareMonth1"))), "", sqlReaderTPForms.Item("EmployeeShareMonth1"))
                    txtEmployeeShareMonth2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeShareMonth2"))), "", sqlReaderTPForms.Item("EmployeeShareMonth2"))
                    txtEMployerShareMonth1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerShareMonth1"))), "", sqlReaderTPForms.Item("EmployerShareMonth1"))
                    txtEmployerShareMonth2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerShareMonth2"))), "", sqlReaderTPForms.Item("EmployerShareMonth2"))
                    ' A null date is shown as the empty mask "__/__/____" rather than "", so the
                    ' masked box keeps its layout.
                    mskDateOfPayment.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PaymentDate"))), "__/__/____", sqlReaderTPForms.Item("PaymentDate"))
                    ' These year boxes follow the same null-to-"" rule as the month boxes above.
                    txtEmployeeShareYear1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeShareYear1"))), "", sqlReaderTPForms.Item("EmployeeShareYear1"))
                    txtEmployeeShareYear2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeShareYear2"))), "", sqlReaderTPForms.Item("EmployeeShareYear2"))
                    txtEmployerShareYear1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerShareYear1"))), "", sqlReaderTPForms.Item("EmployerShareYear1"))
                    txtEmployerShareYear2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerShareYear2"))), "", sqlReaderTPForms.Item("EmployerShareYear2"))
                    ' From here, null amounts and counts show as 0, while null names, codes and
                    ' addresses show as "".
                    txtTotalSubscriberAC1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC1SubscriberNo"))), 0, sqlReaderTPForms.Item("AC1SubscriberNo"))
                    ' A null count shows as "0", so a later sum over these boxes does not meet an
                    ' empty string.
                    txtTotalSubscriberAc10.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC10SubscriberNo"))), 0, sqlReaderTPForms.Item("AC10SubscriberNo"))
                    txtTotalSubscriberAc21.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC21SubscriberNo"))), 0, sqlReaderTPForms.Item("AC21SubscriberNo"))
                    ' The wages columns follow the same rule, showing 0 when null.
                    txtTotalWagesAC1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC1Wages"))), 0, sqlReaderTPForms.Item("AC1Wages"))
                    txtTotalWagesAc10.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC10Wages"))), 0, sqlReaderTPForms.Item("AC10Wages"))
                    txtTotalWagesAc21.Text = IIf(IsDBNull((sqlReaderTPForms.Item("AC21Wages"))), 0, sqlReaderTPForms.Item("AC21Wages"))
                    ' The Part 1 particulars total is read from its own column here, not summed
                    ' from the boxes above.
                    txtTotalPart1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1particularTotal"))), 0, sqlReaderTPForms.Item("Part1particularTotal"))
                    ''''''' PART 1
                    txtEmployerContShare1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerContShare1"))), 0, sqlReaderTPForms.Item("EmployerContShare1"))
                    ' Each numbered employer share column goes into the box with the same number.
                    ' The fourth one goes into txtEmpoyerContShare4.
                    txtEmployerContShare2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerContShare2"))), 0, sqlReaderTPForms.Item("EmployerContShare2"))
                    txtEmployerContShare3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerContShare3"))), 0, sqlReaderTPForms.Item("EmployerContShare3"))
                    txtEmpoyerContShare4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployerContShare4"))), 0, sqlReaderTPForms.Item("EmployerContShare4"))

                    ' The employee side has three share columns, against four on the employer
                    ' side.
                    txtEmployeeContShare1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeContShare1"))), 0, sqlReaderTPForms.Item("EmployeeContShare1"))
                    txtEmployeeContShare2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeContShare2"))), 0, sqlReaderTPForms.Item("EmployeeContShare2"))
                    txtEmployeeContShare3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EmployeeContShare3"))), 0, sqlReaderTPForms.Item("EmployeeContShare3"))
                    ' The administrative and inspection charges each have three numbered columns,
                    ' and each fills the box with the matching number.
                    txtADM1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ADMCharges1"))), 0, sqlReaderTPForms.Item("ADMCharges1"))
                    txtADM2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ADMCharges2"))), 0, sqlReaderTPForms.Item("ADMCharges2"))
                    txtADM3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ADMCharges3"))), 0, sqlReaderTPForms.Item("ADMCharges3"))
                    txtINSP1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("INSpCharges1"))), 0, sqlReaderTPForms.Item("INSpCharges1"))
                    txtINSP2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("INSpCharges2"))), 0, sqlReaderTPForms.Item("INSpCharges2"))
                    txtINSP3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("INSpCharges3"))), 0, sqlReaderTPForms.Item("INSpCharges3"))

                    ' Penalty damages run from 1 to 6 and fill six boxes in order.
                    txtPenalDamages1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDamage1"))), 0, sqlReaderTPForms.Item("PenalDamage1"))
                    ' The column names must match the table exactly as written, including the
                    ' spelling in "PenalDmage2". The reader finds names without regard to case,
                    ' which also covers "Miscpay3" below.
                    txtPenalDameges2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDmage2"))), 0, sqlReaderTPForms.Item("PenalDmage2"))
                    txtPenalDamages3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDamage3"))), 0, sqlReaderTPForms.Item("PenalDamage3"))
                    txtpenalDamages4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDamage4"))), 0, sqlReaderTPForms.Item("PenalDamage4"))
                    txtPenalDamages5.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDmage5"))), 0, sqlReaderTPForms.Item("PenalDmage5"))
                    txtPenalDamages6.Text = IIf(IsDBNull((sqlReaderTPForms.Item("PenalDamage6"))), 0, sqlReaderTPForms.Item("PenalDamage6"))
                    ' The miscellaneous payment columns run from 1 to 6 and map one-to-one onto
                    ' six boxes.
                    txtMiscPaY1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("MiscPay1"))), 0, sqlReaderTPForms.Item("MiscPay1"))
                    txtMiscPay2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("MiscPay2"))), 0, sqlReaderTPForms.Item("MiscPay2"))
                    txtMiscPay3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Miscpay3"))), 0, sqlReaderTPForms.Item("Miscpay3"))
                    txtMiscPay4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Miscpay4"))), 0, sqlReaderTPForms.Item("Miscpay4"))
                    txtMiscPay5.Text = IIf(IsDBNull((sqlReaderTPForms.Item("MiscPay5"))), 0, sqlReaderTPForms.Item("MiscPay5"))
                    txtMiscPay6.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Miscpay6"))), 0, sqlReaderTPForms.Item("Miscpay6"))

                    ' The six Part 1 totals are read as stored and are not recomputed from the
                    ' lines above.
                    txtpart1Total1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total1"))), 0, sqlReaderTPForms.Item("Part1Total1"))
                    txtPart1Total2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total2"))), 0, sqlReaderTPForms.Item("Part1Total2"))
                    txtPart1Total3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total3"))), 0, sqlReaderTPForms.Item("Part1Total3"))
                    txtPart1Total4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total4"))), 0, sqlReaderTPForms.Item("Part1Total4"))
                    txtPart1Total5.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total5"))), 0, sqlReaderTPForms.Item("Part1Total5"))
                    txtPart1Total6.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total6"))), 0, sqlReaderTPForms.Item("Part1Total6"))
                    ' The Part 1 establishment, address, depositor, branch and BSR fields are
                    ' text, so a null shows as "".
                    txtPart1Establishmentname.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1EstablishmentName"))), "", sqlReaderTPForms.Item("Part1EstablishmentName"))
                    txtPart1Addr1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1ADDR1"))), "", sqlReaderTPForms.Item("Part1ADDR1"))
                    txtPart1Addr2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Addr2"))), "", sqlReaderTPForms.Item("Part1Addr2"))
                    txtPart1DepositerName.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1DepositorName"))), "", sqlReaderTPForms.Item("Part1DepositorName"))
                    ' Unlike the other amounts, a null Part 1 amount received shows as "" rather
                    ' than 0. Part 2's amount received, a few lines below, shows 0 instead.
                    txtPart1AmountReceived.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1AmountRecived"))), "", sqlReaderTPForms.Item("Part1AmountRecived"))
                    ' A null presentation or realisation date gets the empty mask, the same as the
                    ' payment date.
                    mskPart1Presentationdate.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1PresentationDate"))), "__/__/____", sqlReaderTPForms.Item("Part1PresentationDate"))
                    mskPart1RealisationDate.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Realisationdate"))), "__/__/____", sqlReaderTPForms.Item("Part1Realisationdate"))
                    txtpart1Branchname.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Branchname"))), "", sqlReaderTPForms.Item("Part1Branchname"))
                    txtPart1BSRCode.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1BSRCode"))), "", sqlReaderTPForms.Item("Part1BSRCode"))
                    ' The EER shares run from 1 to 6 and the ESS shares from 1 to 3.
                    txtEER1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare1"))), 0, sqlReaderTPForms.Item("EERShare1"))
                    txtEER2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare2"))), 0, sqlReaderTPForms.Item("EERShare2"))
                    txtEER3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare3"))), 0, sqlReaderTPForms.Item("EERShare3"))
                    txtEER4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare4"))), 0, sqlReaderTPForms.Item("EERShare4"))
                    txtEER5.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare5"))), 0, sqlReaderTPForms.Item("EERShare5"))
                    txtEEr6.Text = IIf(IsDBNull((sqlReaderTPForms.Item("EERShare6"))), 0, sqlReaderTPForms.Item("EERShare6"))
                    txtESS1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ESSShare1"))), 0, sqlReaderTPForms.Item("ESSShare1"))
                    txtESS2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ESSShare2"))), 0, sqlReaderTPForms.Item("ESSShare2"))
                    txtESS3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("ESSShare3"))), 0, sqlReaderTPForms.Item("ESSShare3"))
                    ' Interest on security has two columns, feeding txtIntOnSecu1 and
                    ' txtIntOnSec2.
                    txtIntOnSecu1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("IntOnSec1"))), 0, sqlReaderTPForms.Item("IntOnSec1"))
                    txtIntOnSec2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("IntOnSec2"))), 0, sqlReaderTPForms.Item("IntOnSec2"))

                    ''FORMPART 2
                    txtPart2Total1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total1"))), 0, sqlReaderTPForms.Item("Part2Total1"))
                    ' The Part 2 totals mirror the six Part 1 totals, with a null showing as 0.
                    txtPart2Total2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total2"))), 0, sqlReaderTPForms.Item("Part2Total2"))
                    txtPart2Total3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total3"))), 0, sqlReaderTPForms.Item("Part2Total3"))
                    txtPart2Total4.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total4"))), 0, sqlReaderTPForms.Item("Part2Total4"))
                    txtpart2Total5.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total5"))), 0, sqlReaderTPForms.Item("Part2Total5"))
                    txtPart2Total6.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Total6"))), 0, sqlReaderTPForms.Item("Part2Total6"))
                    ' The Part 2 name, address and depositor fields use the "" rule for text.
                    txtpart2Establishmentname.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2EstablishmentName"))), "", sqlReaderTPForms.Item("Part2EstablishmentName"))
                    txtpart2Addr1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Addr1"))), "", sqlReaderTPForms.Item("Part2Addr1"))
                    txtpart2Addr2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2Addr2"))), "", sqlReaderTPForms.Item("Part2Addr2"))
                    txtPart2DepositerName.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2DepositorName"))), "", sqlReaderTPForms.Item("Part2DepositorName"))
                    ' Part 2's amount received falls back to 0 when null.
                    txtPart2AmountReceived.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2AmountReceived"))), 0, sqlReaderTPForms.Item("Part2AmountReceived"))

                    ' The Part 2 dates use the empty mask for null, as in Part 1.
                    mskPArt2PresentaionDate.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2PresentationDate"))), "__/__/____", sqlReaderTPForms.Item("Part2PresentationDate"))
                    mskPart2RealisationDate.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2RealisationDate"))), "__/__/____", sqlReaderTPForms.Item("Part2RealisationDate"))
                    txtPart2BranchName.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2BranchName"))), "", sqlReaderTPForms.Item("Part2BranchName"))
                    txtpart2BSRCode.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2BSRCode"))), "", sqlReaderTPForms.Item("Part2BSRCode"))
                    ' The Part2ParticularAmount column fills txtpart2Total, not one of the
                    ' numbered Part 2 total boxes.
                    txtpart2Total.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part2ParticularAmount"))), 0, sqlReaderTPForms.Item("Part2ParticularAmount"))
                    ' The interest boxes are numbered 1, 2, 10, 21 and 22, matching the account
                    ' numbers used for subscribers and wages, plus a separate stored total.
                    txtInterest1.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Interest1"))), 0, sqlReaderTPForms.Item("Interest1"))
                    txtInterest2.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Interest2"))), 0, sqlReaderTPForms.Item("Interest2"))
                    txtInterest10.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Interest10"))), 0, sqlReaderTPForms.Item("Interest10"))
                    txtInterest21.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Interest21"))), 0, sqlReaderTPForms.Item("Interest21"))
                    txtInterest22.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Interest22"))), 0, sqlReaderTPForms.Item("Interest22"))
                    txtInterestTotal.Text = IIf(IsDBNull((sqlReaderTPForms.Item("InterestTotal"))), 0, sqlReaderTPForms.Item("InterestTotal"))
                    ' This reads the same column into the same box as earlier in the same row, so
                    ' the value on screen does not change.
                    txtPart1Total3.Text = IIf(IsDBNull((sqlReaderTPForms.Item("Part1Total3"))), 0, sqlReaderTPForms.Item("Part1Total3"))
                Loop
            Else
                ' The reader is closed before the fallback runs. An open SqlDataReader blocks any
                ' other command on the same connection unless MARS is enabled.
                sqlReaderTPForms.Close()
                ' In 2014-2015, only months from combo index 5 onward use the new wage rules.
                ' Earlier months in that year use the old ones.
                If cboMonth.SelectedIndex >= 5 And cboAY.Text = "2014-2015" Then
                    ' With the reader closed, the wage loader can run its own commands on
                    ' cnTpForms. Both sides of "And" are evaluated, because And does not
                    ' short-circuit.
                    LoadEmployerWagesNew()
                ElseIf cboAY.Text > "2014-2015" Then
                    ' This compares strings character by character. "2015-2016" sorts after
                    ' "2014-2015", and so does any later year written in the same form.
                    LoadEmployerWagesNew()

                Else
                    ' This branch handles years that sort before "2014-2015", 2014-2015 months
                    ' with an index below 5, and an empty year text.
                    LoadEmployerWages()
                End If
            End If

        Catch ex As Exception
            ' The error is logged and not rethrown. Fields filled before the failure keep their
            ' new values, and the rest keep their old ones.
            LogError(ex.Message, "LoadData", True)
        Finally
            ' These flags are reset on every exit, whether or not the load succeeded.
            blnUpdate = False
            ' Clearing the shared SQL text and command means the next user of these fields must
            ' build them from scratch.
            StrSql = Nothing
            ' Only the form's reference to the command is dropped here. The connection stays open
            ' for other callers.
            sqlCmdTPForms = Nothing
            ' On the empty-result path the reader was already closed above, and closing it again
            ' has no effect.
            sqlReaderTPForms.Close()
            ' blnNewChallan is reset along with blnUpdate, so after any load the form starts out
            ' treated as neither a new challan nor an update.
            blnNewChallan = False
            ' The cursor is restored last, after the reader is closed, and this happens even when
            ' an exception was logged.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
