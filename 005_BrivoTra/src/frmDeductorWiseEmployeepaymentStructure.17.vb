Option Strict Off
Option Explicit On

Imports System.IO.File
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Partial Public Class frmDeductorWiseEmployeepaymentStructure
	Inherits System.Windows.Forms.Form
#Region "Generate Payslip Using Crystal report"
	''' <summary>
	''' Builds the payslip report tables from the payment-summary and attendance grids. What happens
	''' next depends on the mode flags. With blnEmailPayslip set, one PDF per employee is exported
	''' and emailed. With blnExportPayslipForAll set and blnEmailPayslip False, one PDF per employee
	''' goes to a chosen folder. With neither, all selected employees are previewed in one report.
	''' Exit_Handler clears all three mode flags.
	''' </summary>
	Private Sub GeneratePayslip()
        On Error Resume Next
        ' Margins are saved before anything else, so they persist even if the run is cancelled or
        ' fails. Resume Next keeps a registry failure from stopping generation.
        RegistryAccess.SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Payslip Top Margin", txtTop.Text)
        RegistryAccess.SetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Payslip Left Margin", txtLeft.Text)
        ' From here any runtime error jumps to Err_Handler, which logs it, sets
        ' blnPayslipsGenerated to False and resumes at Exit_Handler. Later blocks switch to On
        ' Error Resume Next for a while, and only some of them restore this handler.
        On Error GoTo Err_Handler ' Set the error handler.
        ' The wait cursor stays on for the whole run. Exit_Handler puts back the default cursor,
        ' and so does the email branch just before it jumps there.
        Me.Cursor = Cursors.WaitCursor
        ' MailSetting supplies the Outlook sender, CC, message and send option. With no row,
        ' Intsendmailoption stays 0 and mail goes through SMTP.
        StrSql = "Select * From MailSetting Where DeductorID =" & intDeductorId.ToString
        ' Every database command in this method runs on the shared connection cnTPForms, and each
        ' one is preceded by CheckDatabaseConnection.
        CheckDatabaseConnection()
        Dim sqlCmdMailSetting As New SqlClient.SqlCommand(StrSql, cnTPForms)
        Dim sqlReaderMailSetting As SqlClient.SqlDataReader
        ' The reader is used only to pick up this deductor's mail-setting row. It is read once, so
        ' if the table holds several rows for the deductor, only the first is used.
        sqlReaderMailSetting = sqlCmdMailSetting.ExecuteReader
        Dim strOutlookSenderAddr, strCCAddr, strMailMsg As String
        Dim Intsendmailoption As Byte
        ' With no row, the three text fields stay Nothing. The Outlook call passes them as they
        ' are, and string concatenation treats Nothing as empty.
        If sqlReaderMailSetting.Read Then
            strOutlookSenderAddr = sqlReaderMailSetting.Item("SenderEmail").ToString
            strCCAddr = sqlReaderMailSetting.Item("CCEmail").ToString
            strMailMsg = sqlReaderMailSetting.Item("MailMsg").ToString
            ' Val turns the text into a Double, which is then narrowed to Byte. A stored value
            ' above 255 overflows, the error goes to Err_Handler, and the run ends before any
            ' payslip is built.
            Intsendmailoption = Val(sqlReaderMailSetting.Item("SendMailOption").ToString)
        End If
        ' The reader is closed before any other command runs on cnTPForms, because a SqlConnection
        ' allows only one open reader at a time unless multiple active result sets are enabled.
        sqlReaderMailSetting.Close()
        sqlCmdMailSetting = Nothing
        ' Receives the Split result for attendance column 3. Its parts are then read by position
        ' for location, department, shift, designation, email and EmpID.
        Dim strArray As Object
        Dim intCounter As Integer
        ' Despite its name, intMonth is used as a grid column index in the earning and deduction
        ' loops. intloopcounter is the grid row, while intloopcounter1 and intloopcounter2 count
        ' earning and deduction lines.
        Dim intloopcounter, intloopcounter1, intloopcounter2, intMonth As Integer
        Dim strMonth As String
        Dim TpMargins As PageMargins
        Dim crphyrepsec As ReportDocument
        Dim frmPayslipPreview As New frmRepPreview
        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim sqlDataAdapter1 As New SqlClient.SqlDataAdapter
        Dim sqlDataAdapter2 As New SqlClient.SqlDataAdapter

        ' trialds gets its year-to-date table only when blnPrintYtoDDetailsInPayslip is set.
        ' dsBankDetails is filled once and searched for every employee.
        Dim trialds As New DataSet
        Dim dsGratuity As New DataSet
        Dim dsBankDetails As New DataSet

        Dim paramFields As ParameterFieldDefinitions
        Dim paramField As ParameterFieldDefinition
        ' paramValues is reassigned from each parameter's CurrentValues before use, so the New
        ' instance here is only a starting value.
        Dim paramValues As New ParameterValues
        ' The same discrete-value object serves all four report parameters. Its Value is set to
        ' the next parameter's value just before that parameter is applied.
        Dim discreteVal1 As New ParameterDiscreteValue
        ' The folder dialog is shown only in export mode without email.
        Dim myFolderDlg As New FolderBrowserDialog
        Dim strReportPath As String
        Dim mailmsg As String
        Dim intMonthCount As Integer
        Dim strYAllowance As String
        Dim strYMDEDUCTION As String
        Dim dblTotalYtoDGrossAmount As Double
        CheckDatabaseConnection()
        ' The year suffix depends on where the month list starts. If the first item is MAR, every
        ' month sits one index later. In that case months after index 9 take the last four
        ' characters of the financial-year text and the others take the first four. Otherwise the
        ' cut-off is index 8.
        Select Case UCase(cboMonth.Items(0))
            ' Example: with MAR as the first list item, index 10 takes the last four characters of
            ' the financial-year text and index 9 takes the first four.
            Case "MAR"
                If cboMonth.SelectedIndex > 9 Then
                    strMonth = "Payment Details For " & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                Else
                    strMonth = "Payment Details For " & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                End If
            Case Else
                ' Example: with any other first item, index 9 already takes the last four
                ' characters and index 8 takes the first four.
                If cboMonth.SelectedIndex > 8 Then
                    strMonth = "Payment Details For " & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                Else
                    strMonth = "Payment Details For " & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                End If
        End Select


        ' Export without email is the only mode that asks for a folder. Email mode writes to
        ' TempFolder instead, and preview mode writes no files.
        If blnExportPayslipForAll = True And blnEmailPayslip = False Then
            If myFolderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                ' Cancelling jumps to Exit_Handler before any report table is cleared or written.
                ' The mode flags are reset there, so the next call starts in preview mode unless a
                ' caller sets them again.
                GoTo Exit_Handler
            End If
            ' The chosen folder is used for every PDF path in this run and for the closing success
            ' message.
            strReportPath = myFolderDlg.SelectedPath
            ' lblExport stays visible during the export loop. It is hidden before the final
            ' message, and again in Exit_Handler.
            lblExport.Text = "Exporting Payslips on " & strReportPath
            lblExport.Visible = True
        End If

        ' ArrPhoto, Path and FNew are used only to turn the stored signature into plain text.
        Dim ArrPhoto() As Byte
        Dim Path As String
        Dim FNew As FileStream
        ' Email mode needs sender settings before the employee loop starts. Without them it
        ' returns early, so no report tables are cleared.
        If blnEmailPayslip = True Then

            ' Email mode does not prompt for a folder. PDFs go to TempFolder under the startup
            ' path and stay there after sending.
            strReportPath = (Application.StartupPath & "\TempFolder")

            ' Clears the shared mail fields so values from an earlier deductor are not reused when
            ' this one has no account row.
            strHost = ""
            strSMTPCC = ""
            strUser = ""
            strMailPW = ""
            strSenderAddr = ""
            strMessageBody = ""
            SmtpPort = ""
            ConnectionType = ""
            strPatternSignature = ""
            ' The inner join needs both a default account (DefaultAccount = 1) and a 'Pay Slip'
            ' message row. If either is missing, no settings are read.
            StrSql = "Select A.HostName,A.UserName,A.Password,A.PatternSignature,A.MailAddress,A.SmtpPort,A.SMTPCC,A.ConnectionType,B.MalMessage From [Deductor E-Mail Details] A,[Deductor Mail Message] B" & _
            " Where  A.DeductorAssesseeNo=B.DeductorAssesseeNo And B.MailType='Pay Slip' And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DefaultAccount =1"
            CheckDatabaseConnection()
            ' sqlCmdTPForms and sqlReaderTPForms are fields shared across this method and are
            ' replaced for each query. Exit_Handler closes whatever reader is left in
            ' sqlReaderTPForms.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
            ' A timeout of 0 means the command never times out.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first row of the join is used. If the deductor has several default accounts
            ' or several 'Pay Slip' messages, the rest are ignored.
            If sqlReaderTPForms.Read Then
                ' Each column is tested for DBNull first, because assigning DBNull to a String
                ' field raises an error. A null column gives "".
                strHost = IIf(IsDBNull(sqlReaderTPForms("HostName")) = True, "", sqlReaderTPForms("HostName"))
                strSMTPCC = IIf(IsDBNull(sqlReaderTPForms("SMTPCC")) = True, "", sqlReaderTPForms("SMTPCC"))
                strUser = IIf(IsDBNull(sqlReaderTPForms("UserName")) = True, "", sqlReaderTPForms("UserName"))
                strMailPW = IIf(IsDBNull(sqlReaderTPForms("Password")) = True, "", sqlReaderTPForms("Password"))
                strSenderAddr = IIf(IsDBNull(sqlReaderTPForms("MailAddress")) = True, "", sqlReaderTPForms("MailAddress"))
                ' Port and connection type are kept as text here and passed as they are to
                ' EmailUsingSMTP.
                SmtpPort = IIf(IsDBNull(sqlReaderTPForms("SmtpPort")) = True, "", sqlReaderTPForms("SmtpPort"))
                ConnectionType = IIf(IsDBNull(sqlReaderTPForms("ConnectionType")) = True, "", sqlReaderTPForms("ConnectionType"))
                strMessageBody = IIf(IsDBNull(sqlReaderTPForms("MalMessage")) = True, "", sqlReaderTPForms("MalMessage"))
                ' The signature is stored as RTF bytes and passed through RichTextBox1 only to get
                ' its plain text for the mail body.
                If Not IsDBNull(sqlReaderTPForms("PatternSignature")) Then
                    ' The cast needs the column to come back as a byte array, that is a binary
                    ' column. Any other type raises an error and goes to Err_Handler.
                    ArrPhoto = CType(sqlReaderTPForms("PatternSignature"), Byte())
                    Path = Application.StartupPath & "\AcSignature.rtf"
                    ' The old file is deleted first because FileMode.OpenOrCreate does not
                    ' truncate. A shorter signature would otherwise leave the previous file's tail
                    ' in the RTF.
                    If My.Computer.FileSystem.FileExists(Path) Then
                        My.Computer.FileSystem.DeleteFile(Path)
                    End If
                    ' The stream is closed before LoadFile so the RichTextBox can open the file
                    ' that was just written.
                    FNew = New FileStream(Path, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                    FNew.Write(ArrPhoto, 0, ArrPhoto.Length)
                    FNew.Close()
                    ' LoadFile with no stream type expects rich-text content. Bytes that are not
                    ' valid RTF raise an error, which Err_Handler logs, and the run stops.
                    RichTextBox1.LoadFile(Path)
                    ' Only the RichTextBox's plain text goes into the SMTP body. Formatting and
                    ' images in the signature are dropped.
                    strPatternSignature = RichTextBox1.Text
                End If
                ' The reader is closed in both branches before the settings are checked, so no
                ' reader is left open on cnTPForms when the report queries run.
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
                StrSql = Nothing
                ' Option 2 sends through Outlook, so only the SMTP route needs host, user,
                ' password and sender address.
                If Intsendmailoption <> 2 And (Trim(strHost) = "" Or Trim(strUser) = "" Or Trim(strMailPW) = "" Or Trim(strSenderAddr) = "") Then
                    MsgBox("Please specify the Mail Settings in Application setting Option.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Else

                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
                StrSql = Nothing
                ' Without a default account row, the Outlook route still proceeds and the SMTP
                ' fields stay blank.
                If Intsendmailoption <> 2 Then
                    MsgBox("Please give the Mail Settings in Application setting Option.", MsgBoxStyle.Information)
                    Exit Sub
                End If

            End If



        End If
        Dim strtoday As String = Format(Today, "dd/MM/yyyy")
        ' The flag is cleared before any table work. It becomes True only at the end of the
        ' method, so a run that fails or is cancelled leaves it False.
        blnPayslipsGenerated = False

        ' With year-to-date printing off, trialds stays without tables, and every Tables.Count
        ' guard below skips the year-to-date figures.
        sqlDataAdapter = Nothing
        ' trialds is new, so Clear only empties rows. Whether the table exists depends solely on
        ' the fill below.
        trialds.Clear()
        If blnPrintYtoDDetailsInPayslip = True Then
            ' Year-to-date sums cover months with MonthID up to the selected index in the same FY,
            ' one row per employee. Later lookups read columns A<column index>, D<column index>,
            ' Overtime, SpCommission, LeaveEncashment, PF, ESIC, PT, TDS, Advance, LoanInstallemnt
            ' and AdditionalFixDeduction, so strSelectSum has to produce those names.
            StrSql = strSelectSum & ",EmployeeID From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY=@FY And MonthID <=" & cboMonth.SelectedIndex.ToString & " Group By EmployeeID"
            CheckDatabaseConnection()
            ' strSelectSum is the select list built elsewhere. This line adds the employee column,
            ' the deductor and month filters, and the grouping.
            sqlDataAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTPForms)
            ' Only FY is passed as a parameter. The deductor number and month index go into the
            ' SQL text as numbers.
            sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' The fill creates trialds.Tables(0). Every year-to-date lookup below reads that table
            ' by EmployeeID, matched against the text of payment-summary column 0.
            sqlDataAdapter.Fill(trialds, "YtoDDetails")
        End If
        

        ' Bank rows are loaded for every assessee marked for salary transfer, not only this
        ' deductor's employees. The match to an employee happens later by AssesseeNo.
        StrSql = "Select AccountNo,AssesseeNo,BankName,BranchName From [DeductorBankDetails] Where AssesseeNo Is Not Null And UseForSalaryTransfer = 1 "
        CheckDatabaseConnection()
        sqlDataAdapter1 = New SqlClient.SqlDataAdapter(StrSql, cnTPForms)
        ' The bank table becomes dsBankDetails.Tables(0). Column 0 of each row is AccountNo.
        sqlDataAdapter1.Fill(dsBankDetails, "BankDetails")
' Clears the report tables once before the loop. Preview mode does not clear them again, so the
' single report shows the rows of every selected employee together.
StrSql = "Delete From [Report Monthly Basic Details]"
        ' The three deletes go as one batch in a single ExecuteNonQuery. The deduction table is
        ' only cleared in this method, never filled.
        StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Salary Details] "
        StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Deduction Table] "
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
        ' Because these are shared report tables, anything left from an earlier run or another
        ' caller is removed here before new rows go in.
        sqlCmdTPForms.ExecuteNonQuery()
        ' Both arrays are indexed by grid row, so rows that are skipped leave empty entries.
        ReDim EmpMonthlySlipBasicDetails(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1)
        ReDim EmpMonthlySlipIncomeDetails(sprpaymentSummary_Sheet1.NonEmptyRowCount - 1)


        ' The loop stops at NonEmptyRowCount - 2, so the last non-empty row of the payment summary
        ' never becomes a payslip.
        For intloopcounter = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2

            ' Resetting StrSql for each row keeps one employee's insert batch from carrying the
            ' previous employee's statements.
            StrSql = ""

            ' Only the selection state of column 0 is tested. blnGeneratePayslipForAll takes every
            ' row up to the loop's limit whatever is selected.
            If sprpaymentSummary_Sheet1.IsSelected(intloopcounter, 0) = True Or blnGeneratePayslipForAll = True Then
                If blnEmailPayslip = True Or blnExportPayslipForAll = True Then
                    ' In export and email modes each employee starts from empty tables, so each
                    ' PDF carries one employee only.
                    StrSql = "Delete From [Report Monthly Basic Details];"
                    StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Salary Details] ;"
                    StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Deduction Table] ;"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' Setting StrSql to Nothing here is what lets the first insert below start a
                    ' new batch.
                    StrSql = Nothing
                    sqlCmdTPForms = Nothing
                End If
                If blnEmailPayslip = True Then
                    ' Rows already mailed are skipped, so a rerun sends only the ones not yet
                    ' marked.
                    If intPayslipEmailStatus(intloopcounter) = 1 Then
                        ' intPayslipEmailStatus is indexed by grid row, so it must have an entry
                        ' for every row this loop reaches.
                        Continue For
                    End If
                    ' Employees with PreventFromEmail are held back while the month count from
                    ' JoinDate to the period start does not exceed PreventEMmailFor. A null
                    ' PreventEMmailFor counts as 0.
                    If dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & " And PreventFromEmail =1").Length > 0 Then
                        ' Select returns matching rows in table order and (0) takes the first. IIf
                        ' evaluates all three arguments, so the filter runs again even when the
                        ' value is null.
                        intMonthCount = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & " And PreventFromEmail =1")(0)("PreventEMmailFor")) = True, 0, dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & " And PreventFromEmail =1")(0)("PreventEMmailFor"))
                        ' DateDiff counts month boundaries crossed, not whole months. A join late
                        ' in one month and a period starting early in the next give 1. With a
                        ' limit of 3, a count of 3 skips the employee and a count of 4 sends.
                        ' JoinDate comes from the first row with this MasterID, regardless of
                        ' PreventFromEmail.
                        If DateDiff(DateInterval.Month, DateValue(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0)("JoinDate")), DateValue(lblPeriodFrom.Text)) <= intMonthCount Then
                            Continue For
                        End If
                    End If
                End If
                ' Both grids are read with the same row index, so sprAttaindenceReg_Sheet1 and
                ' sprpaymentSummary_Sheet1 must list the same employees in the same order.
                ' Otherwise one employee's attendance is paired with another's pay. The row-header
                ' Tag of column 1 must be set, because ToString on a missing Tag raises an error.
                EmpMonthlySlipBasicDetails(intloopcounter).UAN = sprAttaindenceReg_Sheet1.RowHeader.Cells(intloopcounter, 1).Tag.ToString
                EmpMonthlySlipBasicDetails(intloopcounter).strClass = sprAttaindenceReg_Sheet1.Cells(intloopcounter, 2).Text
                ' The text of column 0 also serves as EmployeeID in the insert and in the
                ' year-to-date and arrears filters, and as MasterID in the employee lookups. All
                ' of these must agree.
                EmpMonthlySlipBasicDetails(intloopcounter).intEmpID = sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text
                ' StanderdizeCapitalisation changes the case of the printed name. That same name
                ' is used in the PDF file name and in the mail greeting.
                EmpMonthlySlipBasicDetails(intloopcounter).strEmpName = StanderdizeCapitalisation((sprpaymentSummary_Sheet1.Cells(intloopcounter, 1).Text))
                ' The payment date and mode are copied as grid text and later go in as text
                ' parameters.
                EmpMonthlySlipBasicDetails(intloopcounter).strPaymentDate = sprpaymentSummary_Sheet1.Cells(intloopcounter, intPaymentDateColumn).Text
                EmpMonthlySlipBasicDetails(intloopcounter).strPaymentMode = sprpaymentSummary_Sheet1.Cells(intloopcounter, intPaymentModeColumn).Text
                ' Working days are calendar days (column 4), minus column 8 (also stored as
                ' NoOfWeekDays), minus paid holidays. Example: 30 - 4 - 1 = 25.
                EmpMonthlySlipBasicDetails(intloopcounter).dblWorkingDays = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 4).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 8).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intAttPaidHoliday).Text)
                ' The calendar-day count is read from the same column 4 that the working-day sum
                ' starts from.
                EmpMonthlySlipBasicDetails(intloopcounter).dblCaledarDays = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 4).Text)
                ' intAttPaidHoliday is the same column subtracted in the working-day sum above.
                EmpMonthlySlipBasicDetails(intloopcounter).dblPaidHoliday = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intAttPaidHoliday).Text)
                ' Lay-off days come from the column one after intAttLayOff.
                EmpMonthlySlipBasicDetails(intloopcounter).dblLayOff = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intAttLayOff + 1).Text)
                ' The four leave strings start empty for each employee, so one employee's leave
                ' list never runs into the next.
                Dim StrLeaveName As String = ""
                Dim strlEaveavailable As String = ""
                Dim strleavebalance As String = ""
                Dim StrGroup As String = ""
                ' Walks the columns whose values go out as LeaveUtilised and add to dblPaidDays.
                ' The matching available column sits intPaidLeaveColumn -
                ' intPaidLeavesbalanceColumn positions earlier. Example: with those at 23 and 20,
                ' columns 20, 21 and 22 are read against 17, 18 and 19. Line k of each of the four
                ' newline-joined strings describes the same leave type, so the four must always be
                ' appended together.
                For intCounter = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    ' Paid days are the sum of the utilised-leave columns. Example: values 1, 0.5
                    ' and 2 give 3.5.
                    EmpMonthlySlipBasicDetails(intloopcounter).dblPaidDays = EmpMonthlySlipBasicDetails(intloopcounter).dblPaidDays + Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text)
                    ' The first leave type is written without a leading newline. Later types are
                    ' added after one, so the four strings stay line-aligned.
                    If StrLeaveName = "" Then
                        ' The leave name is taken from header row 1 of the attendance grid for
                        ' that column.
                        StrLeaveName = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCounter).Text
                        ' FormatNumber with two decimals, a leading zero, parentheses for
                        ' negatives and digit grouping turns 1500 into "1,500.00" and 0.5 into
                        ' "0.50".
                        strlEaveavailable = FormatNumber(Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text), 2, TriState.True, TriState.True, TriState.True).ToString()
                        ' The utilised amount is formatted with the same options, so all four
                        ' columns print alike.
                        StrGroup = FormatNumber(Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text), 2, TriState.True, TriState.True, TriState.True).ToString()
                        ' Balance is available minus utilised, floored at 0 and shown to two
                        ' decimals. Example: 12 and 3 give 9.00; 2 and 5 give 0.00.
                        strleavebalance = FormatNumber(IIf(((Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text)) <= 0) = True, 0, ((Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text)))), 2, TriState.True, TriState.True, TriState.True).ToString()
                    Else
                        ' Each later leave type adds one more line to all four strings in the same
                        ' pass, keeping line k of each for the same leave type.
                        StrLeaveName = StrLeaveName & ControlChars.NewLine & sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCounter).Text
                        strlEaveavailable = strlEaveavailable & ControlChars.NewLine & FormatNumber(Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text), 2, TriState.True, TriState.True, TriState.True).ToString()
                        StrGroup = StrGroup & ControlChars.NewLine & FormatNumber(Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text), 2, TriState.True, TriState.True, TriState.True).ToString()
                        strleavebalance = strleavebalance & ControlChars.NewLine & FormatNumber(IIf(((Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text)) <= 0) = True, 0, ((Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, intCounter).Text)))), 2, TriState.True, TriState.True, TriState.True).ToString()
                    End If
                Next
                ' Present days are read from attendance column 5.
                EmpMonthlySlipBasicDetails(intloopcounter).dblPresentDays = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 5).Text)
                EmpMonthlySlipBasicDetails(intloopcounter).dblPresentDays = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 5).Text)
                ' The leave count comes from attendance column 7, separate from the per-type leave
                ' columns summed into paid days.
                EmpMonthlySlipBasicDetails(intloopcounter).dblLeaves = Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 7).Text)
                ' The number of shifts is read from payment-summary column 4. It is a numeric
                ' field and goes into the SQL text as a number.
                EmpMonthlySlipBasicDetails(intloopcounter).dblNoOfShift = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, 4).Text)
                ' Column 3 holds a comma-separated list read by position: 0 location, 1
                ' department, 2 shift applicable, 4 designation, 5 email, 6 the value stored as
                ' EmpID. Fewer than seven parts raise an error.
                strArray = Split(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 3).Text, ",")
                ' This value is later written into the SQL text unquoted, so it has to be numeric.
                EmpMonthlySlipBasicDetails(intloopcounter).intShiftApplicable = strArray(2)
                ' Extra working days come from payment-summary column 5.
                EmpMonthlySlipBasicDetails(intloopcounter).dblExtraWorkingDays = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, 5).Text)
                ' TDS, surcharge and education cess are copied from their grid columns into the
                ' basic-details row.
                EmpMonthlySlipBasicDetails(intloopcounter).dblTDS = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intTDSColumn).Text)
                EmpMonthlySlipBasicDetails(intloopcounter).dblSurcharge = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intSurchargeColumn).Text)
                EmpMonthlySlipBasicDetails(intloopcounter).dblEC = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intEducationCessColumn).Text)
                ' The loan and advance amounts stored here come from the cell Text. The deduction
                ' lines below read the same cells through Value.
                EmpMonthlySlipBasicDetails(intloopcounter).lnLoanInstallment = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intLoanColumn).Text)
                EmpMonthlySlipBasicDetails(intloopcounter).lnAdvance = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intAdvanceColumn).Text)
                EmpMonthlySlipBasicDetails(intloopcounter).strDesignation = strArray(4)
                EmpMonthlySlipBasicDetails(intloopcounter).strLocation = strArray(0)
                EmpMonthlySlipBasicDetails(intloopcounter).strDeprtment = strArray(1)
                ' strReceiverAddr is a shared field and is overwritten for every employee. After
                ' the loop it holds the address of the last row that was processed.
                strReceiverAddr = strArray(5)
                ' Part 6 of column 3 is the printed employee ID. It is separate from intEmpID,
                ' which keys the report rows.
                EmpMonthlySlipBasicDetails(intloopcounter).strEmployeeID = strArray(6)
                EmpMonthlySlipBasicDetails(intloopcounter).strEmail = strReceiverAddr

                ' In email mode an employee without an address is skipped before any report rows
                ' are written.
                If blnEmailPayslip = True And Trim(strReceiverAddr) = "" Then
                    Continue For
                End If
                ' The lookup takes the first dsEmployee row with this MasterID. Every processed
                ' grid row must have such a row, or the (0) index raises an error and Err_Handler
                ' ends the whole run.
                EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0)("PFAccountNo")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0)("PFAccountNo"))
                ' A null ESIC number becomes "" and is printed empty.
                EmpMonthlySlipBasicDetails(intloopcounter).strESICAccountNo = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0)("ESICNO")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0)("ESICNO"))
                ' The printed PF number is "<registration number>/<account number>". With
                ' statewise details, the registration comes from the PF master row for the state
                ' of the employee's branch. Otherwise it comes from the row whose PFState is null.
                ' If no such row exists, the bare account number stays.
                If Trim(EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo) <> "" Then
                    If blnUseStatewisePFandESICDetails = True Then
                        ' Single quotes in the location are doubled so they stay a literal in the
                        ' DataTable filter. Example: O'Neil becomes O''Neil inside the quotes.
                        If BranchList.Tables(0).Select("BranchName='" & Microsoft.VisualBasic.Replace(EmpMonthlySlipBasicDetails(intloopcounter).strLocation, "'", "''") & "'").Length > 0 Then
                            ' The state comes from the first branch row with this name. If no PF
                            ' master row has that state, the bare account number is kept.
                            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" + BranchList.Tables(0).Select("BranchName='" & Microsoft.VisualBasic.Replace(EmpMonthlySlipBasicDetails(intloopcounter).strLocation, "'", "''") & "'")(0)("State") + "'").Length > 0 Then
                                ' Example: registration R1 and account 77 give "R1/77". A null
                                ' registration gives "/77".
                                EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" + BranchList.Tables(0).Select("BranchName='" & Microsoft.VisualBasic.Replace(EmpMonthlySlipBasicDetails(intloopcounter).strLocation, "'", "''") & "'")(0)("State") + "'")(0)("PFRegistrationNo")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" + BranchList.Tables(0).Select("BranchName='" & Microsoft.VisualBasic.Replace(EmpMonthlySlipBasicDetails(intloopcounter).strLocation, "'", "''") & "'")(0)("State") + "'")(0)("PFRegistrationNo")) + "/" + EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo
                            End If
                        End If
                    Else
                        ' ISNULL in a DataTable expression replaces a null PFState with the marker
                        ' text, so this finds the PF master row that has no state.
                        If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                            EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFRegistrationNo")) = True, "", frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFRegistrationNo")) + "/" + EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo
                        End If

                    End If
                End If
                ' Only "E-Transfer" rows get bank details. They are looked up by the cell's Tag,
                ' matched against AssesseeNo, not by its text.
                Select Case sprpaymentSummary_Sheet1.Cells(intloopcounter, intPaymentModeColumn).Text
                    ' The match is exact text. A mode spelled any other way gets no bank account
                    ' number.
                    Case "E-Transfer"
                        ' The Tag of column 0 must hold the AssesseeNo. A missing Tag raises an
                        ' error on ToString.
                        If dsBankDetails.Tables(0).Select("AssesseeNo=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Tag.ToString & "").Length > 0 Then
                            ' ItemArray(0) is AccountNo because it is the first column of the bank
                            ' query. The bank name is stored in strBankBranchName.
                            EmpMonthlySlipBasicDetails(intloopcounter).strBankAccNo = IIf(IsDBNull(dsBankDetails.Tables(0).Select("AssesseeNo=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Tag.ToString & "")(0).ItemArray(0)) = True, "", dsBankDetails.Tables(0).Select("AssesseeNo=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Tag.ToString & "")(0).ItemArray(0))
                            ' Only the first matching bank row is used when an assessee has
                            ' several salary-transfer accounts.
                            EmpMonthlySlipBasicDetails(intloopcounter).strBankBranchName = IIf(IsDBNull(dsBankDetails.Tables(0).Select("AssesseeNo=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Tag.ToString & "")(0).Item("BankName")) = True, "", dsBankDetails.Tables(0).Select("AssesseeNo=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Tag.ToString & "")(0).Item("BankName"))
                        End If
                    Case Else
                        ' A Nothing account number is turned into "" when the insert parameters
                        ' are built.
                        EmpMonthlySlipBasicDetails(intloopcounter).strBankAccNo = Nothing
                End Select
                ' Each employee has 41 fixed slots (0 to 40) for earning lines and 41 for
                ' deduction lines. More lines than that raise an index error.
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(40)
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(40)
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(40)
                ' The arrears and FBP amounts start at zero for each employee.
                Dim dblArrearsMTD As Double = 0
                Dim FBPAmount As Double = 0
                dblTotalYtoDGrossAmount = 0

                ' intloopcounter1 is the next free earning slot and, after the earning blocks, the
                ' number of earning lines.
                intloopcounter1 = 0
                ' Columns 6 up to the gross column are earning heads. FBP-applicable heads are not
                ' listed one by one. Their amounts are summed into a single "Taxable FBP" line,
                ' and their year-to-date figures into dblTotalYtoDGrossAmount.
                For intMonth = 6 To intGrossSalaryColumn - 1 'sprpaymentSummary_Sheet1 DataColumn Total
                    ' Zero amounts are left off unless blnAlwaysShowAllandDedEveniftheyareZero is
                    ' set. The same rule applies to every earning and deduction below.
                    If (Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True) Then
                        ' FBP heads are found by the printed header text in dtADDetails, so the
                        ' grid header must match SalaryDetails exactly.
                        If dtADDetails.Select("SalaryDetails='" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intMonth).Text & "' And FBPApplicable=1").Length > 0 Then
                            ' Example: two FBP heads of 2000 and 1500 add up to one Taxable FBP
                            ' line of 3500. No separate lines are written for them.
                            FBPAmount = FBPAmount + Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text)
                            If trialds.Tables.Count > 0 Then
                                If blnPrintYtoDDetailsInPayslip = True Then
                                    strYAllowance = "A" & intMonth.ToString
                                    If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                        ' Each FBP head's A<column index> year-to-date value is
                                        ' added, and a null value counts as 0.
                                        dblTotalYtoDGrossAmount += IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYAllowance)) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYAllowance))
                                    End If
                                End If
                            End If
                        Else
                            ' The raw column header is stored first because the arrears lookup and
                            ' the alternative-name lookup both key on it.
                            EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intMonth).Text
                            dblArrearsMTD = 0
                            ' The grid amount includes arrears. The arrears sum is looked up by
                            ' the original column header, which is why this runs before the
                            ' alternative name replaces the label. Example: a grid value of 5000
                            ' with 1200 arrears gives a line of 3800 and a second line "<header>
                            ' Arrears" of 1200. The arrears line has no year-to-date figure and
                            ' keeps the original header.
                            If dsArrears.Tables(0).Columns.Contains(EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1)) Then
                                ' Compute sums the column over this employee's arrears rows. With
                                ' no rows it returns DBNull, which gives 0.
                                dblArrearsMTD = IIf(IsDBNull(dsArrears.Tables(0).Compute("Sum([" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "])", "EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")) = True, 0, dsArrears.Tables(0).Compute("Sum([" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "])", "EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & ""))
                            End If
                            ' Alternative names only change the printed label. Every lookup keyed
                            ' on the original header has to run before this step.
                            If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'")(0)("AlternativeName")
                            End If
                            ' A negative result is possible if the arrears are larger than the
                            ' grid amount. The line is written anyway.
                            EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text) - dblArrearsMTD
                            If trialds.Tables.Count > 0 Then
                                If blnPrintYtoDDetailsInPayslip = True Then
                                    strYAllowance = "A" & intMonth.ToString
                                    If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                        ' The year-to-date figure goes in the same slot as the
                                        ' month line. The following arrears slot keeps the default
                                        ' 0.
                                        EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter1) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYAllowance)) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYAllowance))
                                    End If
                                End If
                            End If
                            ' The slot index moves on only after the month line is complete, so
                            ' the arrears line takes the next slot.
                            intloopcounter1 = intloopcounter1 + 1
                            If dblArrearsMTD > 0 Then
                                ' Arrears appear only when positive, and their label uses the
                                ' unaliased header.
                                EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intMonth).Text & " Arrears"
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = dblArrearsMTD
                                intloopcounter1 = intloopcounter1 + 1
                            End If
                        End If
                    End If
                Next
                ' The FBP line carries this month's total of FBP heads and, as its year-to-date
                ' figure, the sum of their A columns.
                If FBPAmount > 0 Then
                    ' The combined FBP line comes after all listed earning heads and before
                    ' overtime, commission and leave encashment.
                    EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = "Taxable FBP"
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = FBPAmount
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter1) = dblTotalYtoDGrossAmount
                    intloopcounter1 = intloopcounter1 + 1
                End If
                ' Overtime is considered only when its column is shown. The zero test then applies
                ' as for the other lines.
                If blnShowOvertimeColumn = True Then
                    If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intOvertimeColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = "Overtime"
                        ' Fixed labels such as "Overtime" can be renamed through the
                        ' alternative-name table, just like grid headers.
                        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'").Length > 0 Then
                            EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'")(0)("AlternativeName")
                        End If
                        EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intOvertimeColumn).Text)
                        If trialds.Tables.Count > 0 Then
                            ' These later blocks also check that the year-to-date table has rows.
                            ' An employee missing from it still keeps 0.
                            If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter1) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("Overtime")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("Overtime"))
                                End If
                            End If
                        End If
                        intloopcounter1 = intloopcounter1 + 1
                    End If
                End If
                ' The special-commission line uses strSpecialAll as its label and is skipped when
                ' commission does not apply.
                If SpecialCommissionApplicable = True Then
                    If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intCommissionPayableColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = strSpecialAll
                        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'").Length > 0 Then
                            EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'")(0)("AlternativeName")
                        End If
                        EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intCommissionPayableColumn).Text)
                        If trialds.Tables.Count > 0 Then
                            If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter1) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("SpCommission")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("SpCommission"))
                                End If
                            End If
                        End If
                        intloopcounter1 = intloopcounter1 + 1
                    End If
                End If
                ' Leave encashment has no on/off flag. It shows whenever positive, or always when
                ' zero lines are forced.
                If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intLeaveEncashmentColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                    EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = "Leave Encashment"
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'").Length > 0 Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1) & "'")(0)("AlternativeName")
                    End If
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intLeaveEncashmentColumn).Text)
                    If trialds.Tables.Count > 0 Then
                            If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter1) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("LeaveEncashment")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("LeaveEncashment"))
                            End If
                        End If
                    End If
                    intloopcounter1 = intloopcounter1 + 1
                End If
                ' Deduction slots are sized the same as earning slots, and intloopcounter2 counts
                ' them.
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(40)
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(40)
                ReDim EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(40)
                intloopcounter2 = 0

                ' Deduction heads run from the column after gross to the ESIC column. PF and ESIC
                ' appear only while their grid columns are visible.
                For intMonth = intGrossSalaryColumn + 1 To intESICColumn 'sprpaymentSummary_Sheet1 DataColumn Total
                    ' The Case values are variables, and the first one that matches the current
                    ' column index is used.
                    Select Case intMonth
                        Case intPFColumn
                            ' A hidden PF column suppresses the PF line even when it holds an
                            ' amount.
                            If sprpaymentSummary_Sheet1.Columns(intPFColumn).Visible = True And (Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True) Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "PF Contribution"
                                If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                                End If
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text)
                                If trialds.Tables.Count > 0 Then
                                    If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                        If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                            EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("PF")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("PF"))
                                        End If
                                    End If
                                End If
                                intloopcounter2 = intloopcounter2 + 1
                            End If
                        Case intESICColumn
                            ' ESIC follows the same visibility rule as PF.
                            If sprpaymentSummary_Sheet1.Columns(intESICColumn).Visible = True And (Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True) Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "ESIC Contribution"
                                If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                                End If
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text)
                                If trialds.Tables.Count > 0 Then
                                    If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                        If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                            EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("ESIC")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("ESIC"))
                                        End If
                                    End If
                                End If

                                intloopcounter2 = intloopcounter2 + 1
                            End If
                        Case Else
                            If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                                ' Other deduction columns inside the range use their header row 1
                                ' text as the label.
                                EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intMonth).Text
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intMonth).Text)
                                If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                                End If
                                If trialds.Tables.Count > 0 Then
                                    If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                        ' Unlike the earnings, the D<column index> value is read
                                        ' only when trialds has that column. A missing column
                                        ' leaves 0.
                                        strYMDEDUCTION = "D" & intMonth.ToString
                                        If trialds.Tables(0).Columns.Contains(strYMDEDUCTION) = True Then
                                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYMDEDUCTION)) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item(strYMDEDUCTION))
                                            End If
                                        End If
                                    End If
                                End If
                                intloopcounter2 = intloopcounter2 + 1
                            End If
                    End Select
                Next
                ' Professional tax, TDS, advance, loan and special deduction are added after the
                ' column loop, in that fixed order.
                If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intPTColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "Prof. Tax"
                    ' PT, advance, loan and special deduction amounts are read from the cell Value
                    ' rather than its Text.
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intPTColumn).Value)
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                    End If
                    If trialds.Tables.Count > 0 Then
                        If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("PT")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("PT"))
                            End If
                        End If
                    End If
                    intloopcounter2 = intloopcounter2 + 1
                End If
                If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intTDSColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                    ' TDS is the one line here that reads the cell Text for both the test and the
                    ' amount.
                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "TDS"
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intTDSColumn).Text)
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                    End If
                    If trialds.Tables.Count > 0 Then
                        If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("TDS")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("TDS"))
                            End If
                        End If
                    End If

                    intloopcounter2 = intloopcounter2 + 1
                End If
                ' The zero test reads Text while the amount reads Value, so both must show the
                ' same figure.
                If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intAdvanceColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "Advance"
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intAdvanceColumn).Value)
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                    End If
                    If trialds.Tables.Count > 0 Then
                        If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("Advance")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("Advance"))
                            End If
                        End If
                    End If
                    intloopcounter2 = intloopcounter2 + 1
                End If
                ' The year-to-date column for loans is named LoanInstallemnt, spelled as in the
                ' query result.
                If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intLoanColumn).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                    EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = "Loan Installment"
                    EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intLoanColumn).Value)
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                    End If
                    If trialds.Tables.Count > 0 Then
                            If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                            If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("LoanInstallemnt")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("LoanInstallemnt"))
                            End If
                        End If
                    End If
                    intloopcounter2 = intloopcounter2 + 1
                End If
                ' The special deduction appears only when it applies, with strSpecialDeduction as
                ' its label.
                If SpecialDeductionApplicable = True Then
                    If Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intSpecialDeductionPayable).Text) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                        EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = strSpecialDeduction
                        EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2) = Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, intSpecialDeductionPayable).Value)
                        If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'").Length > 0 Then
                            EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2) & "'")(0)("AlternativeName")
                        End If
                        If trialds.Tables.Count > 0 Then
                            If blnPrintYtoDDetailsInPayslip = True And trialds.Tables(0).Rows.Count > 0 Then
                                If trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "").Length > 0 Then
                                    EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2) = IIf(IsDBNull(trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("AdditionalFixDeduction")) = True, 0, trialds.Tables(0).Select("EmployeeID=" & sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString & "")(0).Item("AdditionalFixDeduction"))
                                End If
                            End If
                        End If
                        intloopcounter2 = intloopcounter2 + 1
                    End If
                End If
                ' Each report row pairs one earning with one deduction, so the row count is the
                ' larger of the two counts. Example: 7 earnings and 5 deductions give 7 rows, and
                ' the last 2 have an empty deduction head and 0.
                If intloopcounter1 > intloopcounter2 Then
                    intloopcounter1 = intloopcounter1
                Else
                    intloopcounter1 = intloopcounter2
                End If
                ' Trims the name and amount arrays to that row count. The year-to-date arrays keep
                ' 41 slots, but only indexes below the count are read. With no lines at all the
                ' upper bound is -1, which gives empty arrays and no salary rows.
                ReDim Preserve EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter1 - 1)
                ReDim Preserve EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter1 - 1)
                ReDim Preserve EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter1 - 1)
                ReDim Preserve EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter1 - 1)
                Dim lstReportParameters As New List(Of SqlClient.SqlParameter)
                ' intloopcounter2 is reused as the report row index. Rows beyond the shorter list
                ' get Nothing labels, which become "", and zero amounts.
                For intloopcounter2 = 0 To intloopcounter1 - 1
                    ' StrSql is "" here in preview mode and Nothing after the per-employee delete.
                    ' VB treats Nothing = "" as True, so the first insert starts the batch in both
                    ' cases. Heads go in as numbered parameters (@IncomeHead0, @DeductionHead0,
                    ' ...) so every statement in the batch has its own names. Amounts are written
                    ' straight into the SQL text.
                    If StrSql = "" Then
                        StrSql = "Insert Into [Report Monthly Salary Details] (EmployeeID,IncomeHead,Income,DeductionHead,Deduction,YtoDFig,YtoDDeduction) Values  (" & EmpMonthlySlipBasicDetails(intloopcounter).intEmpID.ToString & ",@IncomeHead" & intloopcounter2.ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter2).ToString & ",@DeductionHead" & intloopcounter2.ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2).ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter2).ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2).ToString & ")"
                    Else
                        StrSql = StrSql & vbCrLf & "Insert Into [Report Monthly Salary Details] (EmployeeID,IncomeHead,Income,DeductionHead,Deduction,YtoDFig,YtoDDeduction) Values  (" & EmpMonthlySlipBasicDetails(intloopcounter).intEmpID.ToString & ",@IncomeHead" & intloopcounter2.ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblIncome(intloopcounter2).ToString & ",@DeductionHead" & intloopcounter2.ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblDeduction(intloopcounter2).ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDIncome(intloopcounter2).ToString & "," & EmpMonthlySlipIncomeDetails(intloopcounter).dblYtoDDeduction(intloopcounter2).ToString & ")"
                    End If
                    ' Nothing labels are swapped for "" because a parameter whose value is Nothing
                    ' is not sent, and the command would fail for a missing parameter.
                    lstReportParameters.Add(New SqlClient.SqlParameter("@IncomeHead" & intloopcounter2.ToString, If(EmpMonthlySlipIncomeDetails(intloopcounter).strIncomeName(intloopcounter2), "")))
                    lstReportParameters.Add(New SqlClient.SqlParameter("@DeductionHead" & intloopcounter2.ToString, If(EmpMonthlySlipIncomeDetails(intloopcounter).strDeduction(intloopcounter2), "")))
                Next
                ' NoOfWeekDays (attendance column 8) and SalaryReceivedDays (payment-summary
                ' column 3) are read from the grids here rather than from the struct. Text fields
                ' go in as parameters and numbers as literal text.
                StrSql = StrSql & vbCrLf & "Insert Into [Report Monthly Basic Details] (EmployeeId,EmployeeName,Designation,Location,WorkingDays,PresentDays,Leaves,PaymentDate,PaymentMode,PFNo,TDS,LoanInstallment,Surcharge,EC,Advance,GrossEarning,ExempUs10,DedUs16iii,Dedus80,DedUChVIA,HSgLoanInt,Tax,TaxRecovered,TDSType,EmpID,EmployeeClass,EmpBankAccNo,NoOfShift,ShiftApplicable,ExtraWorkingDays,NoOfWeekDays,Department,PayslipInstruction,NoOfPaidDays,PaidHolidays,LayOff,CalendarDays,SalaryReceivedDays,LeaveName,LeaveAvailable,LeaveUtilised,LeaveBalance,BankBranchName,ESICNO,UAN) Values  (" & EmpMonthlySlipBasicDetails(intloopcounter).intEmpID.ToString & " ,@EmployeeName,@Designation, @Location," & EmpMonthlySlipBasicDetails(intloopcounter).dblWorkingDays.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblPresentDays.ToString & ", " & EmpMonthlySlipBasicDetails(intloopcounter).dblLeaves.ToString & ",@PaymentDate,@PaymentMode,@PFNo," & EmpMonthlySlipBasicDetails(intloopcounter).dblTDS.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnLoanInstallment.ToString & ", " & EmpMonthlySlipBasicDetails(intloopcounter).dblSurcharge.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblEC.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnAdvance.ToString & ", " & EmpMonthlySlipBasicDetails(intloopcounter).lnGrossSalary.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnExemptUs10.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnDed16iii.ToString & ", " & EmpMonthlySlipBasicDetails(intloopcounter).lnDedUs80.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnDedChVIA.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).lnHSgLoanInt.ToString & ", " & EmpMonthlySlipBasicDetails(intloopcounter).lnTaxableIncome.ToString & " ," & EmpMonthlySlipBasicDetails(intloopcounter).lnTaxRecovered.ToString & ",@TDSType,@EmpID,@EmployeeClass,@EmpBankAccNo," & EmpMonthlySlipBasicDetails(intloopcounter).dblNoOfShift.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).intShiftApplicable.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblExtraWorkingDays.ToString & "," & Val(sprAttaindenceReg_Sheet1.Cells(intloopcounter, 8).Text).ToString & ",@Department,@PayslipInstruction," & EmpMonthlySlipBasicDetails(intloopcounter).dblPaidDays.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblPaidHoliday.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblLayOff.ToString & "," & EmpMonthlySlipBasicDetails(intloopcounter).dblCaledarDays.ToString & "," & Val(sprpaymentSummary_Sheet1.Cells(intloopcounter, 3).Text).ToString & ",@LeaveName,@LeaveAvailable,@LeaveUtilised,@LeaveBalance,@BankBranchName,@ESICNO,@UAN)"
                lstReportParameters.Add(New SqlClient.SqlParameter("@EmployeeName", If(EmpMonthlySlipBasicDetails(intloopcounter).strEmpName, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@Designation", If(EmpMonthlySlipBasicDetails(intloopcounter).strDesignation, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@Location", If(EmpMonthlySlipBasicDetails(intloopcounter).strLocation, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@PaymentDate", If(EmpMonthlySlipBasicDetails(intloopcounter).strPaymentDate, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@PaymentMode", If(EmpMonthlySlipBasicDetails(intloopcounter).strPaymentMode, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@PFNo", If(EmpMonthlySlipBasicDetails(intloopcounter).strPFAccountNo, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@TDSType", If(EmpMonthlySlipBasicDetails(intloopcounter).strTDSType, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@EmpID", If(EmpMonthlySlipBasicDetails(intloopcounter).strEmployeeID, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@EmployeeClass", If(EmpMonthlySlipBasicDetails(intloopcounter).strClass, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@EmpBankAccNo", If(EmpMonthlySlipBasicDetails(intloopcounter).strBankAccNo, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@Department", If(EmpMonthlySlipBasicDetails(intloopcounter).strDeprtment, "")))
                ' The payslip instruction text is the same shared value for every employee.
                lstReportParameters.Add(New SqlClient.SqlParameter("@PayslipInstruction", If(strPayslipInstructions, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@LeaveName", If(StrLeaveName, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@LeaveAvailable", If(strlEaveavailable, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@LeaveUtilised", If(StrGroup, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@LeaveBalance", If(strleavebalance, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@BankBranchName", If(EmpMonthlySlipBasicDetails(intloopcounter).strBankBranchName, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@ESICNO", If(EmpMonthlySlipBasicDetails(intloopcounter).strESICAccountNo, "")))
                lstReportParameters.Add(New SqlClient.SqlParameter("@UAN", If(EmpMonthlySlipBasicDetails(intloopcounter).UAN, "")))
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                ' All salary-detail inserts and the basic-detail insert for one employee run as
                ' one batch. Parameter names are unique within it because the heads carry their
                ' row number.
                sqlCmdTPForms.Parameters.AddRange(lstReportParameters.ToArray)
                ' In preview mode each employee's rows add to those already inserted, so the
                ' preview report shows every processed employee.
                sqlCmdTPForms.ExecuteNonQuery()
                ' A per-employee report, PDF and email are produced only when
                ' blnExportPayslipForAll is set, so email mode needs that flag as well. An
                ' employee with no earning or deduction lines (intloopcounter1 = 0) still gets
                ' report rows, but no PDF and no email.
                If blnExportPayslipForAll = True And intloopcounter1 > 0 Then
                    ' The deductor name is built in upper case. Comparing with Nothing treats an
                    ' empty text box as missing, so the last name is added only when a middle name
                    ' is present.
                    strDeductorName = UCase(frmOrganisationIndex.txtFirstName.Text)
                    If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                        strDeductorName = strDeductorName & " " & UCase(frmOrganisationIndex.txtMiddleName.Text)
                        If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                            strDeductorName = strDeductorName & " " & UCase(frmOrganisationIndex.txtLastName.Text)
                        End If
                    End If
                    ' This switches error handling to Resume Next while the report is set up.
                    ' Err_Handler is restored before the PDF export and the mail send.
                    On Error Resume Next
                    ' A new report object is created for each employee, so settings made for one
                    ' payslip do not carry over to the next.
                    crPayslip = Nothing
                    crPayslip = New EmployeeMonthlyPayslip
                    ' The margins object is read from the report, changed, and applied back, which
                    ' is what puts it into effect.
                    TpMargins = crPayslip.PrintOptions.PageMargins
                    ' Margins typed in millimetres become twips, the unit of Crystal page margins.
                    ' 1 mm is about 56.7 twips, so 10 gives 567. Only the top and left margins
                    ' change.
                    TpMargins.topMargin = Val(txtTop.Text) * 56.7
                    TpMargins.leftMargin = Val(txtLeft.Text) * 56.7
                    crPayslip.PrintOptions.ApplyPageMargins(TpMargins)
                    With crPayslip
                        ' Mode 1 connects with Windows integrated security; any other mode logs on
                        ' with the stored SQL credentials. The main report and Subreports(0) are
                        ' each set, since each has its own connection.
                        Select Case intPayslipAuthMode
                            Case 1
                                ' The data source is pointed at the configured server and the
                                ' fixed catalog name. The third argument selects integrated
                                ' security.
                                .DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                                .Subreports(0).DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                            Case Else

                                .DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                                ' The stored user ID and password are passed through DecryptString
                                ' before SetLogon.
                                .DataSourceConnections.Item(0).SetLogon(DecryptString(strUserID), DecryptString(strServerPassword)) ' Set login and password
                                .Subreports(0).DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                                .Subreports(0).DataSourceConnections.Item(0).SetLogon(DecryptString(strUserID), DecryptString(strServerPassword)) ' Set login and password
                        End Select
                    End With


                    ' AssesseeNO and DeductorAssesseeNo both take intDeductorAssesseeNo. FY takes
                    ' the first four characters of the financial-year text, and MonthID takes the
                    ' month list index, the same values used in the year-to-date query. These
                    ' names must match the parameters of EmployeeMonthlyPayslip.
                    discreteVal1.Value = intDeductorAssesseeNo
                    paramFields = crPayslip.DataDefinition.ParameterFields
                    paramField = paramFields.Item("AssesseeNO")
                    paramValues = paramField.CurrentValues
                    ' Adding discreteVal1 to the parameter's current values and then applying them
                    ' sets that parameter for this report instance.
                    paramValues.Add(discreteVal1)
                    paramField.ApplyCurrentValues(paramValues)
                    discreteVal1.Value = intDeductorAssesseeNo
                    paramFields = crPayslip.DataDefinition.ParameterFields
                    paramField = paramFields.Item("DeductorAssesseeNo")
                    paramValues = paramField.CurrentValues
                    paramValues.Add(discreteVal1)
                    paramField.ApplyCurrentValues(paramValues)
                    discreteVal1.Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    paramFields = crPayslip.DataDefinition.ParameterFields
                    paramField = paramFields.Item("FY")
                    paramValues = paramField.CurrentValues
                    paramValues.Add(discreteVal1)
                    paramField.ApplyCurrentValues(paramValues)
                    discreteVal1.Value = cboMonth.SelectedIndex
                    paramFields = crPayslip.DataDefinition.ParameterFields
                    paramField = paramFields.Item("MonthID")
                    paramValues = paramField.CurrentValues
                    paramValues.Add(discreteVal1)
                    paramField.ApplyCurrentValues(paramValues)

                    ' Deductor type index 0 relabels the class caption to "Pay Band".
                    If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                        ' SetCrText receives the ReportDocument variable crphyrepsec, which is
                        ' then assigned back to crPayslip. The same round trip is used for every
                        ' text change below.
                        crphyrepsec = crPayslip
                        SetCrText(crphyrepsec, "txtClass", "Pay Band")
                        crPayslip = crphyrepsec
                    End If
                    ' Only office type index 1 with blnPopulateHeadOfficeName prints
                    ' strHeadOfficeName. Every other case keeps the name built from the
                    ' organisation form.
                    Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                        ' strHeadOfficeName replaces the built name only for office type 1 with
                        ' the head-office option set.
                        Case 1
                            If blnPopulateHeadOfficeName = True Then
                                strDeductorName = strHeadOfficeName
                            Else
                                strDeductorName = strDeductorName
                            End If
                        Case Else
                            strDeductorName = strDeductorName
                    End Select

                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtCompanyName", strDeductorName)
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    ' Both period labels must parse with DateValue. The dates are printed as day,
                    ' abbreviated month and two-digit year.
                    SetCrText(crphyrepsec, "txtPeriod", "Salary Slip for the Period from " & Format(DateValue(lblPeriodFrom.Text), "dd-MMM-yy") & Space(1) + "to" + Space(1) & Format(DateValue(lblPeriodTo.Text), "dd-MMM-yy"))
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtMonth", strMonth)
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    ' The printed date is today's date in day/month/year order.
                    SetCrText(crphyrepsec, "txtDate", Format(Today, "dd/MM/yyyy"))
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    ' The three address lines are joined with single spaces, so a blank line
                    ' leaves a double space.
                    SetCrText(crphyrepsec, "txtAddress1", frmOrganisationIndex.txtAddress1.Text + Space(1) + frmOrganisationIndex.txtAddress2.Text + Space(1) + frmOrganisationIndex.txtAddress3.Text)
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtAddress2", frmOrganisationIndex.txtAddress4.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text)
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtPlace", frmOrganisationIndex.cboCity.Text)
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtGroupName", frmOrganisationIndex.lblGroupName.Text)
                    crPayslip = crphyrepsec
                    If blnPrintYtoDDetailsInPayslip = True Then
                        crphyrepsec = crPayslip
                        SetCrText(crphyrepsec, "txtMTD", "MTD")
                        crPayslip = crphyrepsec
                        crphyrepsec = crPayslip
                        SetCrText(crphyrepsec, "txtMTD1", "MTD")
                        crPayslip = crphyrepsec
                        ' With year-to-date on, the amount headers read "MTD" and the year-to-date
                        ' columns and totals are shown. With it off, the headers read "RS." and
                        ' those objects are hidden.
                        crPayslip.ReportDefinition.ReportObjects("strYtoD1").ObjectFormat.EnableSuppress = False
                        crPayslip.ReportDefinition.ReportObjects("strYtoDDduction1").ObjectFormat.EnableSuppress = False
                        crPayslip.ReportDefinition.ReportObjects("RoundedTotYtoDAll1").ObjectFormat.EnableSuppress = False
                        crPayslip.ReportDefinition.ReportObjects("TotalYtoDDeduction1").ObjectFormat.EnableSuppress = False
                        crPayslip.ReportDefinition.ReportObjects("txtYtoDLableAllowance").ObjectFormat.EnableSuppress = False
                        crPayslip.ReportDefinition.ReportObjects("txtYtoDLableDeduction").ObjectFormat.EnableSuppress = False
                    Else
                        crphyrepsec = crPayslip
                        SetCrText(crphyrepsec, "txtMTD", "RS.")
                        crPayslip = crphyrepsec
                        crphyrepsec = crPayslip
                        SetCrText(crphyrepsec, "txtMTD1", "RS.")
                        crPayslip = crphyrepsec
                        crPayslip.ReportDefinition.ReportObjects("strYtoD1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("strYtoDDduction1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("RoundedTotYtoDAll1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("TotalYtoDDeduction1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("txtYtoDLableAllowance").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("txtYtoDLableDeduction").ObjectFormat.EnableSuppress = True
                    End If
                    ' The other-information section is shown or hidden on every run, so this flag
                    ' decides it either way.
                    If blnPrintOtherInfoInPayslip = True Then
                        crPayslip.ReportDefinition.Sections("SecOtherInformation").SectionFormat.EnableSuppress = False
                    Else
                        crPayslip.ReportDefinition.Sections("SecOtherInformation").SectionFormat.EnableSuppress = True
                    End If
                    ' The logo object is shown or hidden on each run according to blnShowLogo.
                    If blnShowLogo = True Then
                        crPayslip.ReportDefinition.ReportObjects("OrganisationLogo1").ObjectFormat.EnableSuppress = False
                    Else
                        crPayslip.ReportDefinition.ReportObjects("OrganisationLogo1").ObjectFormat.EnableSuppress = True
                    End If
                    ' The TDS objects are only ever hidden here. Each payslip gets a new report,
                    ' so the design default applies when the flag is off.
                    If blnDoNotShowTDSDetails = True Then
                        crPayslip.ReportDefinition.ReportObjects("Text12").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("Text42").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("TDSTOPAY1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("Text14").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("Text44").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("TaxDeducted1").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("Text17").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("Text46").ObjectFormat.EnableSuppress = True
                        crPayslip.ReportDefinition.ReportObjects("TaxBalance1").ObjectFormat.EnableSuppress = True
                    End If
                    ' The leave-summary section that shows the four leave strings is controlled by
                    ' this flag.
                    If blnShowLeaveSummaryInDefaultPaySlip = True Then

                        crPayslip.ReportDefinition.Sections("SecLeaveSummary").SectionFormat.EnableSuppress = False
                    Else
                        crPayslip.ReportDefinition.Sections("SecLeaveSummary").SectionFormat.EnableSuppress = True
                    End If

                        ' TempAdvance is rebuilt for the whole deductor, not just this employee.
                        ' It holds one row per employee and advance date with a positive balance:
                        ' amount taken, minus amounts whose salary month shows an advance
                        ' deduction, minus amounts carrying a Remark. Example: taken 10000,
                        ' deducted 4000 and adjusted 1000 give 5000; a balance of 0 or less drops
                        ' the row. Salary months are matched as Month + '-' + Year against
                        ' AdvanceMonth.
                        If blnShowAdvanceSummaryInPaySlip = True Then
                            ' The advance section is shown only together with the TempAdvance
                            ' rebuild, so the subreport reads fresh rows.
                            crPayslip.ReportDefinition.Sections("SecAdvanceSummary").SectionFormat.EnableSuppress = False
                            StrSql = "Delete From TempAdvance"
                            StrSql = StrSql + vbNewLine + _
                                      "Insert Into  TempAdvance  Select M.EmployeeID, M.AdDate,ISNULL(M.tAdvanceTaken,0) as EAdvanceTaken,  TotalAdvanceDeducted=(ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  ),  TotalAdvanceBalance=(ISNULL(M.tAdvanceTaken,0)- (ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  )) From    " & _
                                      "(Select X.EmployeeID, X.ADDate, Sum(X.AdjustedAmount)As tAdvanceTaken  ,  Sum(X.AdDeducted) as tAdvanceDeducted From  (Select EmployeeID,AdjustedAmount,Year,Month,(Month+'-'+Year) as AdvanceDeductedMonth,AdvanceDate as ADDate,BonusDate,  Remark,C.*,AdDeducted=case when Isnull(C.AdvanceDeducted,0)>0 then AdjustedAmount end From [Advance Adjustment Details] LEFT JOIN   " & _
                                      "(Select EmployeeID as MonthlySalaryID,Advance as AdvanceDeducted,AdvanceMonth ,FY,SalMonth From [Monthly Salary Details]   )  C On (Month+'-'+Year)=C.AdvanceMonth And EmployeeID=C.MonthlySalaryID where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "') X Group By X.EmployeeID,X.ADDate ) M  Left Join  " & _
                                      "(Select X.EmployeeID,X.ADDate, Sum(X.AdjustedAmount) as tAdvanceAdjusted  From  (Select EmployeeID,AdjustedAmount,Year,Month,(Month+'-'+Year) as AdvanceDeductedMonth,AdvanceDate as ADDate,BonusDate,Remark,C.* From [Advance Adjustment Details] LEFT JOIN   " & _
                                      "(Select EmployeeID as MonthlySalaryID,Advance as AdvanceDeducted,AdvanceMonth ,FY,SalMonth From [Monthly Salary Details]  ) C On (Month+'-'+Year)=C.AdvanceMonth  And EmployeeID=C.MonthlySalaryID where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "') X Where X.Remark<> '' Group By X.EmployeeID,X.ADDate ) P On P.ADDATE=M.ADDate And M.EmployeeID=P.EmployeeID Where (ISNULL(M.tAdvanceTaken,0)- (ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  ))>0 "
                            CheckDatabaseConnection()
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                            ' A timeout of 0 lets the rebuild run as long as it needs.
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.ExecuteNonQuery()
                        Else
                            crPayslip.ReportDefinition.Sections("SecAdvanceSummary").SectionFormat.EnableSuppress = True
                        End If


                            ' Fonts are replaced only when a name is set, the name is not Arial
                            ' and the size is not 10. Changing only one of them keeps the design
                            ' fonts. Example: Verdana at size 10 is not applied.
                            If UCase(strPaySlipFontName) <> "ARIAL" And strPayslipFontSize <> "10" And Trim(strPaySlipFontName) <> "" Then
                                ' intCounter is reused from the leave loop as the report-object
                                ' index.
                                For intCounter = 0 To crPayslip.ReportDefinition.ReportObjects.Count - 1
                                    If TypeOf crPayslip.ReportDefinition.ReportObjects(intCounter) Is TextObject Then
                                        With CType(crPayslip.ReportDefinition.ReportObjects(intCounter), CrystalDecisions.CrystalReports.Engine.TextObject)
                                            ' Only the font name and size change. Each object's
                                            ' own style, such as bold, is kept, and the size text
                                            ' goes through Val.
                                            .ApplyFont(New System.Drawing.Font(strPaySlipFontName, Val(strPayslipFontSize), .Font.Style, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
                                        End With
                                    ElseIf TypeOf crPayslip.ReportDefinition.ReportObjects(intCounter) Is FieldObject Then
                                        With CType(crPayslip.ReportDefinition.ReportObjects(intCounter), CrystalDecisions.CrystalReports.Engine.FieldObject)
                                            .ApplyFont(New System.Drawing.Font(strPaySlipFontName, Val(strPayslipFontSize), .Font.Style, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
                                        End With
                                    End If
                                Next
                            End If
                            crphyrepsec = crPayslip
                            ' CustomizePayslipLabels runs after the font step, on the same report
                            ' object.
                            CustomizePayslipLabels(crphyrepsec)
                            crPayslip = crphyrepsec
                            ' Err_Handler is restored before export, so a failed export or send is
                            ' logged and ends the run.
                            On Error GoTo Err_Handler
                            ' The export and email modes differ only in folder, file naming for
                            ' protected copies, and delivery. The report setup above is shared.
                            If blnExportPayslipForAll = True And blnEmailPayslip = False Then
                                ' The file name is the employee name, the month text and "
                                ' Payslip.pdf" with no separator. Two employees with the same name
                                ' in one month share a file, so the later one replaces the
                                ' earlier. Any earlier file of that name is removed first.
                                If My.Computer.FileSystem.FileExists(strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf") Then  'Delete if already Exist
                                    My.Computer.FileSystem.DeleteFile(strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf")
                                End If
                                ' The employee name becomes part of the file name, so characters
                                ' not allowed in file names make the export fail into Err_Handler.
                                crPayslip.ExportToDisk(ExportFormatType.PortableDocFormat, strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf")
                                
                                ' The report is disposed right after export because each employee
                                ' gets a new one.
                                crPayslip.Dispose()
                                crPayslip = Nothing
                            ElseIf blnEmailPayslip = True Then
                                ' strBDPDFPassword is not assigned in this method and goes into
                                ' the command line as an empty quoted argument.
                                Dim strBDPDFPassword As String = Nothing
                                Dim strPDFPath As String = Nothing

                                ' The trailing space separates the executable from the first
                                ' argument, which is appended straight after it.
                                strPDFPath = Application.StartupPath & "\PDF\TPPDF.exe "
                                If My.Computer.FileSystem.FileExists(strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf") Then  'Delete if already Exist
                                    My.Computer.FileSystem.DeleteFile(strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf")
                                End If
                                ' The plain PDF is always written first. The protected copy, when
                                ' requested, is made from it.
                                crPayslip.ExportToDisk(ExportFormatType.PortableDocFormat, strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf")
                                

                                ' Disposing before the tool runs or the mail is sent means the
                                ' report no longer needs the file.
                                crPayslip.Dispose()
                                crPayslip = Nothing
                                Dim strtempfile As String = Nothing
                                If blnEmailPassProtSalSlip = True Then
                                    ' The protected copy's name puts "Payslip " before the month,
                                    ' while the plain export ends in " Payslip.pdf". The two names
                                    ' therefore never match, and the tool reads the plain one as
                                    ' its source. Any earlier protected copy is deleted first;
                                    ' both branches run the same command.
                                    strtempfile = strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & "Payslip " & cboMonth.Text & ".pdf"
                                    ' If no earlier protected copy exists, the other branch runs
                                    ' the same command without deleting anything.
                                    If IO.File.Exists(strtempfile) Then ' the file exsists?
                                        IO.File.Delete(strtempfile)
                                        ' Shell style 2 starts the tool minimised with focus, and
                                        ' Wait True blocks until it exits, so the tool has
                                        ' finished before the file is attached. Arguments, each
                                        ' quoted because names may contain spaces: the fixed first
                                        ' argument, source PDF, target PDF, strBDPDFPassword, and
                                        ' the uppercased row-header text of column 1.
                                        Shell(strPDFPath & """<PDF_TOOL_KEY>"" """ & strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf""" & " """ & strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & "Payslip " & cboMonth.Text & ".pdf""" & " """ & strBDPDFPassword & """" & " """ & UCase(sprpaymentSummary_Sheet1.RowHeader.Cells(intloopcounter, 1).Text) & """", 2, True)
                                    Else
                                        Shell(strPDFPath & """<PDF_TOOL_KEY>"" """ & strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf""" & " """ & strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & "Payslip " & cboMonth.Text & ".pdf""" & " """ & strBDPDFPassword & """" & " """ & UCase(sprpaymentSummary_Sheet1.RowHeader.Cells(intloopcounter, 1).Text) & """", 2, True)
                                    End If
                                End If


                            End If
                        ' Clears again after each export so the next employee, and the next run,
                        ' start from empty tables.
                        StrSql = "Delete From [Report Monthly Basic Details];"
                        StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Salary Details] ;"
                        StrSql = StrSql & vbCrLf & "Delete From [Report Monthly Deduction Table] ;"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                        ' The deletes run after the PDF is produced. Both the file and any
                        ' protected copy already exist before the mail step.
                        sqlCmdTPForms.ExecuteNonQuery()
                        StrSql = Nothing
                        sqlCmdTPForms = Nothing
                        ' The mail step comes after the report tables are cleared, so a send
                        ' failure does not leave rows behind.
                        If blnEmailPayslip = True Then

                            ' Send option 2 goes through SendEmailFromOutlook with the MailSetting
                            ' sender and CC. Every other option uses the SMTP account read
                            ' earlier.
                            If Intsendmailoption = 2 Then
                                Dim strayMailmsg As String
                                ' Same year choice as for strMonth, but keyed on intMonthRange = 1
                                ' (cut-off 8) instead of the first list item (cut-off 9). If the
                                ' two tests disagree, the subject and the payslip heading show
                                ' different years.
                                If intMonthRange = 1 Then
                                    If cboMonth.SelectedIndex > 8 Then
                                        ' Example: with intMonthRange 1, index 9 gives the last
                                        ' four characters of the financial-year text and index 8
                                        ' the first four.
                                        strayMailmsg = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                                    Else
                                        strayMailmsg = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                                    End If
                                Else
                                    If cboMonth.SelectedIndex > 9 Then
                                        strayMailmsg = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)

                                    Else
                                        strayMailmsg = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                                    End If

                                End If
                                Dim strFileToSend As String
                                Dim FileToClose As String
                                If blnEmailPassProtSalSlip = True Then
                                    FileToClose = strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & "Payslip " & cboMonth.Text & ".pdf"
                                    ' The Outlook route waits three seconds for each protected
                                    ' payslip. The SMTP route attaches without waiting.
                                    System.Threading.Thread.Sleep(3000)
                                    strFileToSend = FileToClose.Trim
                                Else
                                    ' Without protection, the plain exported PDF is attached.
                                    strFileToSend = strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf"
                                End If

                                ' The Outlook body is the greeting plus the MailSetting message,
                                ' with no stored signature. A True result marks the row as mailed.
                                If SendEmailFromOutlook(strayMailmsg, "Dear " & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & ", " & Environment.NewLine & strMailMsg, EmpMonthlySlipBasicDetails(intloopcounter).strEmail, strCCAddr, strFileToSend, "", strOutlookSenderAddr, True) = True Then
                                    intPayslipEmailStatus(intloopcounter) = 1
                                End If

                            Else
                                Dim strAttachmentPath As String
                                Dim strSubject As String
                                If blnEmailPassProtSalSlip = True Then
                                    ' The attachment is chosen the same way as on the Outlook
                                    ' route, but there is no wait for the tool.
                                    strAttachmentPath = strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & "Payslip " & cboMonth.Text & ".pdf"
                                Else
                                    strAttachmentPath = strReportPath & "\" & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & cboMonth.Text & " Payslip" & ".pdf"
                                End If
                                If intMonthRange = 1 Then
                                    If cboMonth.SelectedIndex > 8 Then
                                        strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                                        ' The subject also serves as the body whenever the
                                        ' deductor has no stored message.
                                        mailmsg = strSubject
                                    Else
                                        strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                                        mailmsg = strSubject
                                    End If
                                Else
                                    If cboMonth.SelectedIndex > 9 Then
                                        strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(Me.cboFinancialYear.Text, 4)
                                        mailmsg = strSubject
                                    Else
                                        strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)
                                        mailmsg = strSubject
                                    End If
                                End If
                                ' A non-empty stored message makes the body a greeting, the
                                ' message and the plain-text signature. Otherwise the body stays
                                ' as set above.
                                If strMessageBody <> "" Then
                                    mailmsg = "Dear " & EmpMonthlySlipBasicDetails(intloopcounter).strEmpName & ", " & Environment.NewLine & Environment.NewLine & _
                                           strMessageBody & Environment.NewLine & Environment.NewLine & _
                               strPatternSignature
                                End If
                                ' Arguments go in the order port, connection type, attachment,
                                ' sender, recipient, subject, body, host, user, password, False,
                                ' CC. A True result marks the row as mailed.
                                If EmailUsingSMTP(SmtpPort, ConnectionType, strAttachmentPath, strSenderAddr, EmpMonthlySlipBasicDetails(intloopcounter).strEmail, strSubject, mailmsg, strHost, strUser, strMailPW, False, strSMTPCC) = True Then
                                    intPayslipEmailStatus(intloopcounter) = 1
                                End If

                            End If
                            ' Status 1 marks the row green and is stored, and the status check at
                            ' the top of the loop then skips the row on a later pass. A failed
                            ' send leaves the row white, so it is tried again next time.
                            If intPayslipEmailStatus(intloopcounter) = 1 Then
                                sprpaymentSummary_Sheet1.Rows(intloopcounter).BackColor = Color.PaleGreen
                                ' The row is matched by FY (the first four characters of the
                                ' financial-year text) and by SalMonth (the month text), the same
                                ' forms used for these columns elsewhere in this method.
                                StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=1 Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY And SalMonth=@SalMonth"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                                ' The update matches the employee by the text of grid column 0,
                                ' the same value used as EmployeeID in the report rows.
                                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intloopcounter, 0).Text.ToString)
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                                sqlCmdTPForms.CommandTimeout = 0
                                ' The status is stored at once for each employee, so a later
                                ' failure keeps the marks already made.
                                sqlCmdTPForms.ExecuteNonQuery()
                            Else
                                ' Rows whose send did not return True are set back to white in
                                ' case an earlier pass coloured them.
                                sprpaymentSummary_Sheet1.Rows(intloopcounter).BackColor = Color.White
                            End If
                        End If
                End If
            End If
        Next

        ' With blnSpreadReport set, the tables are filled but nothing is shown, exported or
        ' announced, and blnPayslipsGenerated still becomes True.
        If blnSpreadReport = False Then
            'End of Pay Slip report Population
            If blnExportPayslipForAll = True And blnEmailPayslip = False Then
                ' The export message names the folder chosen at the start.
                lblExport.Visible = False
                MsgBox("Salary Slips for all Employees has been successfully exported on path " & strReportPath, MsgBoxStyle.Information)
                GoTo Exit_Handler
            ElseIf blnEmailPayslip = True Then
                ' The email message points the user to the green rows, since the run does not
                ' count successes.
                MsgBox("Salary Slip(s) has been successfully emailed for marked with Green Color.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                GoTo Exit_Handler
            Else
                ' The name is built the same way as in the export path. The preview produces a
                ' single report for the deductor.
                strDeductorName = UCase(frmOrganisationIndex.txtFirstName.Text)
                If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                    strDeductorName = strDeductorName & " " & UCase(frmOrganisationIndex.txtMiddleName.Text)
                    If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                        strDeductorName = strDeductorName & " " & UCase(frmOrganisationIndex.txtLastName.Text)
                    End If
                End If
                ' Err_Handler is not restored after this point. Errors while setting up or showing
                ' the preview are skipped, and blnPayslipsGenerated still becomes True.
                On Error Resume Next
                crPayslip = Nothing
                ' One report object holds all employees' rows, which are still in the report
                ' tables because preview mode did not clear them during the loop.
                crPayslip = New EmployeeMonthlyPayslip
                TpMargins = crPayslip.PrintOptions.PageMargins
                TpMargins.topMargin = Val(txtTop.Text) * 56.7
                TpMargins.leftMargin = Val(txtLeft.Text) * 56.7
                crPayslip.PrintOptions.ApplyPageMargins(TpMargins)

                ' The advance summary is rebuilt here too, because the preview report reads
                ' TempAdvance through the same section.
                If blnShowAdvanceSummaryInPaySlip = True Then

                    crPayslip.ReportDefinition.Sections("SecAdvanceSummary").SectionFormat.EnableSuppress = False
                    StrSql = "Delete From TempAdvance"
                    StrSql = StrSql + vbNewLine + _
                              "Insert Into  TempAdvance  Select M.EmployeeID, M.AdDate,ISNULL(M.tAdvanceTaken,0) as EAdvanceTaken,  TotalAdvanceDeducted=(ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  ),  TotalAdvanceBalance=(ISNULL(M.tAdvanceTaken,0)- (ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  )) From    " & _
                              "(Select X.EmployeeID, X.ADDate, Sum(X.AdjustedAmount)As tAdvanceTaken  ,  Sum(X.AdDeducted) as tAdvanceDeducted From  (Select EmployeeID,AdjustedAmount,Year,Month,(Month+'-'+Year) as AdvanceDeductedMonth,AdvanceDate as ADDate,BonusDate,  Remark,C.*,AdDeducted=case when Isnull(C.AdvanceDeducted,0)>0 then AdjustedAmount end From [Advance Adjustment Details] LEFT JOIN   " & _
                              "(Select EmployeeID as MonthlySalaryID,Advance as AdvanceDeducted,AdvanceMonth ,FY,SalMonth From [Monthly Salary Details]   )  C On (Month+'-'+Year)=C.AdvanceMonth And EmployeeID=C.MonthlySalaryID where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "') X Group By X.EmployeeID,X.ADDate ) M  Left Join  " & _
                              "(Select X.EmployeeID,X.ADDate, Sum(X.AdjustedAmount) as tAdvanceAdjusted  From  (Select EmployeeID,AdjustedAmount,Year,Month,(Month+'-'+Year) as AdvanceDeductedMonth,AdvanceDate as ADDate,BonusDate,Remark,C.* From [Advance Adjustment Details] LEFT JOIN   " & _
                              "(Select EmployeeID as MonthlySalaryID,Advance as AdvanceDeducted,AdvanceMonth ,FY,SalMonth From [Monthly Salary Details]  ) C On (Month+'-'+Year)=C.AdvanceMonth  And EmployeeID=C.MonthlySalaryID where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' ) X Where X.Remark<> '' Group By X.EmployeeID,X.ADDate ) P On P.ADDATE=M.ADDate And M.EmployeeID=P.EmployeeID Where (ISNULL(M.tAdvanceTaken,0)- (ISNULL(M.tAdvanceDeducted,0)  + Isnull(P.tAdvanceAdjusted,0)  ))>0 "
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTPForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                Else
                    crPayslip.ReportDefinition.Sections("SecAdvanceSummary").SectionFormat.EnableSuppress = True
                End If

                ' The preview report connects exactly like the per-employee export report.
                Select Case intPayslipAuthMode
                    Case 1
                        crPayslip.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                        crPayslip.Subreports(0).DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                    Case Else
                        crPayslip.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                        crPayslip.DataSourceConnections.Item(0).SetLogon(DecryptString(strUserID), DecryptString(strServerPassword)) ' Set login and password
                        crPayslip.Subreports(0).DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                        crPayslip.Subreports(0).DataSourceConnections.Item(0).SetLogon(DecryptString(strUserID), DecryptString(strServerPassword)) ' Set login and password
                End Select
                ' The parameters are applied with the same values and order as in the export path.
                discreteVal1.Value = intDeductorAssesseeNo
                paramFields = crPayslip.DataDefinition.ParameterFields
                paramField = paramFields.Item("AssesseeNO")
                paramValues = paramField.CurrentValues
                paramValues.Add(discreteVal1)
                paramField.ApplyCurrentValues(paramValues)
                discreteVal1.Value = intDeductorAssesseeNo
                paramFields = crPayslip.DataDefinition.ParameterFields
                paramField = paramFields.Item("DeductorAssesseeNo")
                paramValues = paramField.CurrentValues
                paramValues.Add(discreteVal1)
                paramField.ApplyCurrentValues(paramValues)
                discreteVal1.Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                paramFields = crPayslip.DataDefinition.ParameterFields
                paramField = paramFields.Item("FY")
                paramValues = paramField.CurrentValues
                paramValues.Add(discreteVal1)
                paramField.ApplyCurrentValues(paramValues)
                discreteVal1.Value = cboMonth.SelectedIndex
                paramFields = crPayslip.DataDefinition.ParameterFields
                paramField = paramFields.Item("MonthID")
                paramValues = paramField.CurrentValues
                paramValues.Add(discreteVal1)
                paramField.ApplyCurrentValues(paramValues)
                ' The head-office name replaces the built name only for office type 1 with the
                ' option set, as in the export path.
                Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                    Case 1
                        If blnPopulateHeadOfficeName = True Then
                            strDeductorName = strHeadOfficeName
                        Else
                            strDeductorName = strDeductorName
                        End If
                    Case Else
                        strDeductorName = strDeductorName
                End Select
                If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtClass", "Pay Band")
                    crPayslip = crphyrepsec
                End If
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtCompanyName", strDeductorName)
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                ' Same period text as the export path, with the dates parsed from the period
                ' labels.
                SetCrText(crphyrepsec, "txtPeriod", "Salary Slip for the Period from  " & Format(DateValue(lblPeriodFrom.Text), "dd-MMM-yy") & Space(1) + "to" + Space(1) & Format(DateValue(lblPeriodTo.Text), "dd-MMM-yy"))
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtMonth", strMonth)
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtDate", Format(Today, "dd/MM/yyyy"))
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtPlace", frmOrganisationIndex.cboCity.Text)
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtAddress1", frmOrganisationIndex.txtAddress1.Text + Space(1) + frmOrganisationIndex.txtAddress2.Text + Space(1) + frmOrganisationIndex.txtAddress3.Text)
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtAddress2", frmOrganisationIndex.txtAddress4.Text & ", " & frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text)
                crPayslip = crphyrepsec
                crphyrepsec = crPayslip
                SetCrText(crphyrepsec, "txtGroupName", frmOrganisationIndex.lblGroupName.Text)
                crPayslip = crphyrepsec
                ' Year-to-date objects are shown or hidden by the same rule as in the export path.
                If blnPrintYtoDDetailsInPayslip = True Then
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtMTD", "MTD")
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtMTD1", "MTD")
                    crPayslip = crphyrepsec
                    crPayslip.ReportDefinition.ReportObjects("strYtoD1").ObjectFormat.EnableSuppress = False
                    crPayslip.ReportDefinition.ReportObjects("strYtoDDduction1").ObjectFormat.EnableSuppress = False
                    crPayslip.ReportDefinition.ReportObjects("RoundedTotYtoDAll1").ObjectFormat.EnableSuppress = False
                    crPayslip.ReportDefinition.ReportObjects("TotalYtoDDeduction1").ObjectFormat.EnableSuppress = False
                    crPayslip.ReportDefinition.ReportObjects("txtYtoDLableAllowance").ObjectFormat.EnableSuppress = False
                    crPayslip.ReportDefinition.ReportObjects("txtYtoDLableDeduction").ObjectFormat.EnableSuppress = False
                Else
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtMTD", "RS.")
                    crPayslip = crphyrepsec
                    crphyrepsec = crPayslip
                    SetCrText(crphyrepsec, "txtMTD1", "RS.")
                    crPayslip = crphyrepsec
                    crPayslip.ReportDefinition.ReportObjects("strYtoD1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("strYtoDDduction1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("RoundedTotYtoDAll1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("TotalYtoDDeduction1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("txtYtoDLableAllowance").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("txtYtoDLableDeduction").ObjectFormat.EnableSuppress = True
                End If
                ' Other information, logo, TDS and leave-summary visibility follow the same flags
                ' as the per-employee payslip.
                If blnPrintOtherInfoInPayslip = True Then
                    crPayslip.ReportDefinition.Sections("SecOtherInformation").SectionFormat.EnableSuppress = False
                Else
                    crPayslip.ReportDefinition.Sections("SecOtherInformation").SectionFormat.EnableSuppress = True
                End If
                If blnShowLogo = True Then
                    crPayslip.ReportDefinition.ReportObjects("OrganisationLogo1").ObjectFormat.EnableSuppress = False
                Else
                    crPayslip.ReportDefinition.ReportObjects("OrganisationLogo1").ObjectFormat.EnableSuppress = True

                End If
                If blnDoNotShowTDSDetails = True Then
                    crPayslip.ReportDefinition.ReportObjects("Text12").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("Text42").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("TDSTOPAY1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("Text14").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("Text44").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("TaxDeducted1").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("Text17").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("Text46").ObjectFormat.EnableSuppress = True
                    crPayslip.ReportDefinition.ReportObjects("TaxBalance1").ObjectFormat.EnableSuppress = True
                End If
                If blnShowLeaveSummaryInDefaultPaySlip = True Then
                    crPayslip.ReportDefinition.Sections("SecLeaveSummary").SectionFormat.EnableSuppress = False
                Else
                    crPayslip.ReportDefinition.Sections("SecLeaveSummary").SectionFormat.EnableSuppress = True
                End If
                ' Same test as the export path, without the blank-name check.
                If UCase(strPaySlipFontName) <> "ARIAL" And strPayslipFontSize <> "10" Then

                    ' intloopcounter is reused as the report-object index because the employee
                    ' loop has finished.
                    For intloopcounter = 0 To crPayslip.ReportDefinition.ReportObjects.Count - 1
                        If TypeOf crPayslip.ReportDefinition.ReportObjects(intloopcounter) Is TextObject Then
                            With CType(crPayslip.ReportDefinition.ReportObjects(intloopcounter), CrystalDecisions.CrystalReports.Engine.TextObject)
                                .ApplyFont(New System.Drawing.Font(strPaySlipFontName, Val(strPayslipFontSize), .Font.Style, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
                            End With
                        ElseIf TypeOf crPayslip.ReportDefinition.ReportObjects(intloopcounter) Is FieldObject Then
                            With CType(crPayslip.ReportDefinition.ReportObjects(intloopcounter), CrystalDecisions.CrystalReports.Engine.FieldObject)
                                .ApplyFont(New System.Drawing.Font(strPaySlipFontName, Val(strPayslipFontSize), .Font.Style, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
                            End With
                        End If
                    Next
                End If

                ' Label customisation runs last, after fonts, as in the export path.
                crphyrepsec = crPayslip
                CustomizePayslipLabels(crphyrepsec)
                crPayslip = crphyrepsec

                ' The preview shows every employee inserted during the loop in one report.
                frmPayslipPreview.Text = "Payslips of Employees For the Month of :" & UCase(cboMonth.Text)
                ' The viewer is given the report object itself. The report is not disposed here,
                ' because the open preview still uses it.
                frmPayslipPreview.crsReportViewer.ReportSource = crPayslip
                ' Show returns at once, so the method goes on to set blnPayslipsGenerated while
                ' the preview is still open.
                frmPayslipPreview.Show()
                frmPayslipPreview.BringToFront()
            End If
        End If
        ' Reached only after the preview is shown or in blnSpreadReport mode.
        blnPayslipsGenerated = True
' Every path that reaches this label resets the shared state: query text, command, reader, mode
' flags, export label and cursor.
Exit_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The shared reader field is closed here. In email mode it was already closed, and closing
        ' it again is allowed.
        sqlReaderTPForms.Close()
        ' Clearing the three mode flags means each call must set them again. Otherwise the next
        ' run previews only the selected rows.
        blnGeneratePayslipForAll = False
        blnExportPayslipForAll = False
        blnEmailPayslip = False
        lblExport.Visible = False
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        ' An error that reaches here is logged and blnPayslipsGenerated stays False. Exit_Handler
        ' then resets the mode flags, hides lblExport and restores the cursor.
        LogError(Err.Description, "GeneratePayslip", True)
        blnPayslipsGenerated = False
        ' Resume sends control to Exit_Handler and clears the error, so cleanup runs the same way
        ' as on a normal finish.
        Resume Exit_Handler
    End Sub

    
#End Region

End Class
