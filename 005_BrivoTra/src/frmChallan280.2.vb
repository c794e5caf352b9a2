' Saves one tax payment challan from this form's controls into the Challan table, either inserting
' a new row or overwriting an existing one after the user confirms. The payment option buttons
' pick a type code and a display label, and the tax-applicable option picks a 0 or 1 flag; all of
' these feed the SQL parameters. The form's new-challan flag chooses insert or update. An insert
' clears that flag and adds the challan to the list combo, so the next save takes the update path,
' which also needs TPFormMain's shared update flag set. The command, SQL text and connection are
' shared fields on TPFormMain, and strSavedAY carries the stored year from one save to the next.
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports Microsoft.Win32.SafeHandles
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    ' The year the shown challan is stored under. IDs restart for each year, so an overwrite
    ' finds its row by this year, not by the one on screen.
    Private strSavedAY As String

    ''' <summary>
    ''' Setting MdiParent through the default instance of the main form makes this form open as a
    ''' child window inside it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Errors are logged and swallowed rather than rethrown, so a caller cannot tell from this
    ''' method whether the row was written.
    ''' </summary>
    Public Sub SaveChallan280()

        Try
            ' The Finally block restores the cursor on every exit, including the early Exit Sub
            ' returns.
            Me.Cursor = Cursors.WaitCursor

            ' Only the challan date is checked here; the cheque date and payment date go to the
            ' database as raw text.
            If Not IsDate(Me.mskChallanDate.Text) Then
                MsgBox("Invalid Challan Date.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' These checks are independent Ifs, so if more than one option were checked the last
            ' one wins. If none is checked, strTypeOfPayment and strPaymentType keep whatever
            ' values they already held, and a Nothing type code is sent as an empty string.
            If optadvetax.Checked = True Then
                strTypeOfPayment = "100"
                strPaymentType = "Advance Tax"
            End If

            If optSurtax.Checked = True Then
                strTypeOfPayment = "102"
                strPaymentType = "Surtax"
            End If

            If optSATax.Checked = True Then
                strTypeOfPayment = "300"
                strPaymentType = "SA Tax"
            End If

            If optDomesticCompTax.Checked = True Then
                strTypeOfPayment = "106"
                strPaymentType = "Income tax On Domestic Companies"
            End If

            If optDistributedIncomTax.Checked = True Then
                strTypeOfPayment = "107"
                strPaymentType = "Unit Holders"
            End If

            If optRegularAssTax.Checked = True Then
                strTypeOfPayment = "400"
                strPaymentType = "Tax on Regular Assessment"
            End If

            ' The flag is 0 only when the other-company option is checked; any other choice stores
            ' 1.
            If optTaxOtherCompany.Checked = True Then
                ByteTaxApplicable = 0
            Else
                ByteTaxApplicable = 1
            End If

            ' A new challan is inserted with the ID already held in intChallanId, since nothing
            ' here generates one.
            If Me.blnNewChallan = True Then

                TPFormMain.strsql = "Insert Into [Challan] (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,InstallmentNo," & _
                                    "TaxApplicable,TypeOfPayment,IncomeTax,Surcharge,Interest,Penalty , Other,Total,ChqNo,ChqDate,DrawnOnbank,DateOfpayment,BankBranchName,BSRCode,ChallanSrNo,EducationCess) " & _
                                    "Values (@ChallanID,@AssesseeNo,@AY,@ChallanNo,@ChallanDate,@InstallmentNo," & _
                                    "@TaxApplicable,@TypeOfPayment,@IncomeTax,@Surcharge,@Interest,@Penalty,@Other,@Total," & _
                                    "@ChqNo,@ChqDate,@DrawnOnbank,@DateOfpayment,@BankBranchName,@BSRCode,@ChallanSrNo,@EducationCess)"

                TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.strsql, TPFormMain.cnTpForms)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.intChallanId)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", TPFormMain.intDeductorAssesseeNo)
                ' Only the first four characters of the year combo are stored, so a combo text of
                ' "2008-09" is saved as "2008".
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanNo", If(Me.strChallanno, ""))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanDate", Me.mskChallanDate.Text)
                ' Val reads leading digits and yields 0 for text that is not numeric: "12abc"
                ' gives 12 and an empty box gives 0.
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@InstallmentNo", Val(Me.txtInstallmentNo.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TaxApplicable", Me.ByteTaxApplicable)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TypeOfPayment", If(Me.strTypeOfPayment, ""))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@IncomeTax", Val(Me.txtTax.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Surcharge", Val(Me.txtSurcharge.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Interest", Val(Me.txtInterest.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Penalty", Val(Me.txtPenalty.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Other", Val(Me.txtOther.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Total", Val(Me.txtTotalPayment.Text))
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChqNo", Me.txtChequeNo.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChqDate", Me.mskDateOfCheque.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DrawnOnbank", Me.cboDrawnBank.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DateOfpayment", Me.mskDateOfPayment.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@BankBranchName", Me.cboPaymentBank.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@BSRCode", Me.txtBSRCode.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", Me.txtChallanNo.Text)
                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EducationCess", Val(Me.txtEducationcess.Text))
                ' ExecuteNonQuery throws if cnTpForms is not already open, because the command
                ' does not open it; that exception lands in the Catch.
                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                ' The year is recorded so that a later overwrite can find this row even if the
                ' year on screen is then changed.
                Me.strSavedAY = Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4)
                ' The list entry holds year, date, payment label, total and ID, separated by " |
                ' ", with the ID as the last field.
                Me.cboChallanList1.Items.Add(Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4) & " |  " & Me.mskChallanDate.Text & " |  " & Me.strPaymentType & " |  " & Me.txtTotalPayment.Text.ToString & " |  " & Me.intChallanId.ToString)
                ' Clearing the flag sends the next save down the update path instead of inserting
                ' a second row with the same ID.
                Me.blnNewChallan = False

            Else

                ' When the shared update flag is False, an existing challan is not saved and no
                ' message is shown.
                If TPFormMain.blnUpdate = True Then

                    ' Answering No also resets the shared flag, so the user must request an update
                    ' again before the next overwrite.
                    If MsgBox("Do you want to overwrite the challan of " & Me.txtname.Text & " for " & Me.mskChallanDate.Text & " of A.Y." & Me.cboAssessmentYear.Text, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = vbNo Then
                        TPFormMain.blnUpdate = False
                        Exit Sub
                    End If

                    ' The WHERE clause matches AY against the year the challan is stored under, so a
                    ' year changed on screen is saved as well. ChallanNo and AssesseeNo are never
                    ' changed here.
                    TPFormMain.strsql = "Update [Challan] set AY=@AY" & _
                                        ",ChallanDate=@ChallanDate" & _
                                        ",InstallmentNo=@InstallmentNo" & _
                                        ",taxApplicable=@TaxApplicable" & _
                                        ",TypeOfPayment=@TypeOfPayment" & _
                                        ",IncomeTax=@IncomeTax" & _
                                        ",Surcharge=@Surcharge" & _
                                        ",Interest=@Interest" & _
                                        ",Penalty=@Penalty" & _
                                        ",Other=@Other" & _
                                        ",Total=@Total" & _
                                        ",ChqNo=@ChqNo" & _
                                        ",Chqdate=@ChqDate" & _
                                        ",DrawnOnbank=@DrawnOnbank" & _
                                        ",DateOfPayment=@DateOfPayment" & _
                                        ",BankBranchName=@BankBranchName" & _
                                        ",BSRCode=@BSRCode" & _
                                        ",ChallanSrNo=@ChallanSrNo" & _
                                        ",EducationCess=@EducationCess" & _
                                        " Where ChallanID=@ChallanID" & _
                                        " And AssesseeNo=@AssesseeNo" & _
                                        " And AY=@SavedAY"

                    ' SqlClient matches parameters by name, so adding them in a different order
                    ' from the SQL text is harmless.
                    TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.strsql, TPFormMain.cnTpForms)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanDate", Me.mskChallanDate.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@InstallmentNo", Val(Me.txtInstallmentNo.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TaxApplicable", Me.ByteTaxApplicable)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TypeOfPayment", If(Me.strTypeOfPayment, ""))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@IncomeTax", Val(Me.txtTax.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Surcharge", Val(Me.txtSurcharge.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Interest", Val(Me.txtInterest.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Penalty", Val(Me.txtPenalty.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Other", Val(Me.txtOther.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Total", Val(Me.txtTotalPayment.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChqNo", Me.txtChequeNo.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChqDate", Me.mskDateOfCheque.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DrawnOnbank", Me.cboDrawnBank.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", Me.mskDateOfPayment.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@BankBranchName", Me.cboPaymentBank.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@BSRCode", Me.txtBSRCode.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", Me.txtChallanNo.Text)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EducationCess", Val(Me.txtEducationcess.Text))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.intChallanId)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", TPFormMain.intDeductorAssesseeNo)
                    ' When strSavedAY is Nothing, the on-screen year is used to match the row, so
                    ' a changed year will then match nothing.
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SavedAY", If(Me.strSavedAY, Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4)))
                    ' A WHERE clause that matches no row updates zero rows without raising an
                    ' error, and the count returned here is discarded.
                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                    ' The stored year moves to the new one, so a second overwrite in the same
                    ' session still finds the row.
                    Me.strSavedAY = Microsoft.VisualBasic.Left(Me.cboAssessmentYear.Text, 4)
                    ' The flag is reset after each successful overwrite.
                    TPFormMain.blnUpdate = False

                End If

            End If

        Catch ex As Exception
            ' Because the new-challan flag is cleared only after a successful insert, retrying a
            ' failed insert attempts the insert again.
            Errors.LogError(ex.Message, "SaveChallan280", True)
        Finally
            ' The shared SQL text is cleared so later code on TPFormMain cannot run this statement
            ' again by accident.
            TPFormMain.strsql = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
