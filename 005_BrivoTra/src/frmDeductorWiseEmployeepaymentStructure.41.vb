' This part of the form fills variable allowance and deduction cells in the attendance grid from
' an Excel workbook, sends mail through Outlook, and clears the stored payslip email status for
' the selected employee. The import first finds each target grid column by its header text. It
' then walks the spreadsheet rows, matches each one to a grid row by employee name, or by code
' when the name is blank, and writes only into unlocked cells. The mail function returns True only
' after Outlook accepts the message, and it hides error pop-ups while blnGeneratePayslipForAll is
' True. The reset updates the database row before it changes the grid colour and
' intPayslipEmailStatus, so the in-memory state follows only a successful update.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Data.OleDb

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports FarPoint.Win
Imports iTextSharp.text.pdf

Imports System.Environment

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region


    ''' <summary>
    ''' Pulls spreadsheet columns 3 to 16 into fixed grid columns found by header name. It saves a
    ''' copy of the chosen workbook next to the executable and shows a message whether or not any
    ''' row matched.
    ''' </summary>
    Private Sub ImportVariableAllowanceAndDeduction()
        On Error GoTo Err_Renamed
        Me.Cursor = Cursors.WaitCursor
        ' The grid must already hold the month's employees, because every match below is made
        ' against its rows.
        If sprAttaindenceReg_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Select the Month First to Load the Employee for that Month in Salary Processing", MsgBoxStyle.Information)
            GoTo Ext_Err
        End If
        ' Read-only users without admin level leave silently, with no message.
        If blnReadOnly = True And blnAdminLevel = False Then GoTo Ext_Err

        ' Each index stays 0 when its header is not found, and the writes below treat 0 as "column
        ' absent". So nothing is ever written to grid column 0 through these variables.
        Dim intDAColumn As Integer
        Dim intOtherEarningColumn As Integer
        Dim intmadeclaimcolumn As Integer
        Dim intproductionallowancecolumn As Integer
        Dim intleaveEncashColumn As Integer
        Dim intHelpContributionColumn As Integer
        Dim intcellphonededuncolumn As Integer
        Dim intcanteendeduncolumn As Integer
        Dim intclothdeduncolumn As Integer
        Dim intlwfcolumn As Integer
        Dim intvehicledeductioncolumn As Integer
        Dim intOtherDeductioncolumn As Integer
        Dim intHelpContributionColumn2 As Integer
        Dim intSplcolcolumn As Integer
        ' Scans the deduction block from its start up to the column before arrears. Header text in
        ' row 1 must match exactly, including case and spacing. If two columns carry the same
        ' header, the later one wins.
        If intVariableDeductionColumnStart > 0 Then
            For i As Integer = intVariableDeductionColumnStart To intAttArearsColumn - 1 Step 1
                Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text
                    Case "Help Contribution"
                        intHelpContributionColumn = i

                    Case "Cell phone dedn"
                        intcellphonededuncolumn = i

                    Case "Canteen Dedn"
                        intcanteendeduncolumn = i

                    Case "Cloth Dedn"
                        intclothdeduncolumn = i

                    Case "Lwf"
                        intlwfcolumn = i


                    Case "Vehicle Dedn"
                        intvehicledeductioncolumn = i

                    Case "Other Dedn"
                        intOtherDeductioncolumn = i

                    Case "Help Contribution-2"
                        intHelpContributionColumn2 = i

                    Case "Spl-Advance"
                        intSplcolcolumn = i

                End Select
            Next
        End If

        ' Allowance headers are searched only when an allowance block exists. The block ends just
        ' before the deduction block, or just before arrears when there is no deduction block.
        If intAttVariableAllowanceColumnStart > 0 Then
            Dim intVariableAllowanceEndColumn As Int16
            If intVariableDeductionColumnStart > 0 Then
                ' This reduces to intVariableDeductionColumnStart - 1. For example, with arrears
                ' at 30 and deductions starting at 20, the result is 30 - (10 + 1) = 19.
                intVariableAllowanceEndColumn = intAttArearsColumn - ((intAttArearsColumn - intVariableDeductionColumnStart) + 1)
            Else
                intVariableAllowanceEndColumn = intAttArearsColumn - 1
            End If
            For i = intAttVariableAllowanceColumnStart To intVariableAllowanceEndColumn Step 1
                Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, i).Text
                    ' The grid column headed "Other Earning" receives spreadsheet column 3, and
                    ' the column headed "Basic Adjustment" receives column 4, as set by the
                    ' assignments here.
                    Case "Other Earning"
                        intDAColumn = i
                    Case "Basic Adjustment"
                        intOtherEarningColumn = i
                    Case "Mediclaim"
                        intmadeclaimcolumn = i
                    ' Either header text selects the same target column, which takes spreadsheet
                    ' column 6.
                    Case "Production Allowance", "Production Allowance (Efficiency)"
                        intproductionallowancecolumn = i
                    Case "Leave encash"
                        intleaveEncashColumn = i

                End Select
            Next
        End If

        Dim oDlg As New OpenFileDialog
        ' Cancelling the dialog ends the import before Excel is started.
        If oDlg.ShowDialog() = DialogResult.Cancel Then GoTo Ext_Err


        ' A new Excel instance is started for every import. It is quit at the end or in the error
        ' handler.
        Dim xlApp As New Excel.Application
        Dim xlWorkBook = xlApp.Workbooks.Open(oDlg.FileName)
        xlWorkBook.Activate()

        Dim xlSheet1 As Excel.Worksheet

        ' Only the first worksheet is read.
        xlSheet1 = xlApp.Sheets.Item(1)
        ' Data is read from row 3 downward. Rows 1 and 2 are never read.
        Dim IntRowOn As Integer = 3
        Dim rowOn As Long
        Dim strEMPName As String
        Dim strEMPCode As String
        Dim strsprEMPName As String
        Dim strsprEMPCode As String
        ' The loop stops at the first row whose column A text is empty. A blank row in the middle
        ' therefore ends the import, and later rows are ignored.
        Do While CType(xlSheet1.Cells(IntRowOn, 1), Excel.Range).Text <> ""
            strEMPCode = CType(xlSheet1.Cells(IntRowOn, 2), Excel.Range).Text  'Read the Code from the Excel Sheet into variable strEMPCode
            strEMPName = CType(xlSheet1.Cells(IntRowOn, 1), Excel.Range).Text  'Read the Name from the Excel Sheet into variable strEMPName
            ' Replace runs once, so only pairs of spaces collapse. Three spaces become two, and
            ' four become two. Names that differ in longer runs of spaces can still fail to match.
            strEMPCode = Replace(strEMPCode.Trim, "  ", " ")
            strEMPName = Replace(strEMPName.Trim, "  ", " ")
            ' The loop condition already requires column A to be non-empty. The code branch below
            ' is therefore reached only when column A holds nothing but whitespace.
            If Not strEMPName = "" Then 'Check Data Exist in Excel Sheet
                For rowOn = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1 Step 1 ' To check the Data with Data in Grid Control
                    ' Names are compared with the text in row-header column 1, not with a data
                    ' cell.
                    strsprEMPName = sprAttaindenceReg_Sheet1.RowHeader.Cells(rowOn, 1).Text
                    If Replace(strEMPName.Trim, "  ", " ") = Replace(strsprEMPName.Trim, "  ", " ") Then
                        ' Locked cells are skipped, so those employees keep their existing grid
                        ' values. Spreadsheet columns 3 to 16 map in order onto the headers found
                        ' above.
                        If intDAColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intDAColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intDAColumn).Text = CType(xlSheet1.Cells(IntRowOn, 3), Excel.Range).Text
                        End If
                        If intOtherEarningColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherEarningColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherEarningColumn).Text = CType(xlSheet1.Cells(IntRowOn, 4), Excel.Range).Text
                        End If


                        If intmadeclaimcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intmadeclaimcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intmadeclaimcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 5), Excel.Range).Text
                        End If

                        If intproductionallowancecolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intproductionallowancecolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intproductionallowancecolumn).Text = CType(xlSheet1.Cells(IntRowOn, 6), Excel.Range).Text
                        End If

                        If intleaveEncashColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intleaveEncashColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intleaveEncashColumn).Text = CType(xlSheet1.Cells(IntRowOn, 7), Excel.Range).Text
                        End If
                        If intHelpContributionColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn).Text = CType(xlSheet1.Cells(IntRowOn, 8), Excel.Range).Text
                        End If
                        If intcellphonededuncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intcellphonededuncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intcellphonededuncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 9), Excel.Range).Text
                        End If

                        If intcanteendeduncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intcanteendeduncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intcanteendeduncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 10), Excel.Range).Text
                        End If

                        If intclothdeduncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intclothdeduncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intclothdeduncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 11), Excel.Range).Text
                        End If
                        If intlwfcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intlwfcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intlwfcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 12), Excel.Range).Text
                        End If

                        If intvehicledeductioncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intvehicledeductioncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intvehicledeductioncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 13), Excel.Range).Text
                        End If

                        If intOtherDeductioncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherDeductioncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherDeductioncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 14), Excel.Range).Text
                        End If

                        If intHelpContributionColumn2 > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn2).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn2).Text = CType(xlSheet1.Cells(IntRowOn, 15), Excel.Range).Text
                        End If
                        If intSplcolcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intSplcolcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intSplcolcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 16), Excel.Range).Text
                        End If

                        ' Only the first grid row with this name is updated. A later grid row with
                        ' the same name is left unchanged. A repeated name in the spreadsheet
                        ' overwrites the earlier values.
                        Exit For
                    End If

                Next
            Else
                ' Code matching uses data column 1 of the grid and the same space folding as name
                ' matching.
                For rowOn = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1 Step 1 ' To check the Data with Data in Grid Control
                    strsprEMPCode = sprAttaindenceReg_Sheet1.Cells(rowOn, 1).Text 'Read the Code from the sprAttaindenceReg into variable strsprEMPCode
                    If Replace(strEMPCode.Trim, "  ", " ") = Replace(strsprEMPCode.Trim, "  ", " ") Then
                        If intDAColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intDAColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intDAColumn).Text = CType(xlSheet1.Cells(IntRowOn, 3), Excel.Range).Text
                        End If
                        If intOtherEarningColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherEarningColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherEarningColumn).Text = CType(xlSheet1.Cells(IntRowOn, 4), Excel.Range).Text
                        End If


                        If intmadeclaimcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intmadeclaimcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intmadeclaimcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 5), Excel.Range).Text
                        End If

                        If intproductionallowancecolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intproductionallowancecolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intproductionallowancecolumn).Text = CType(xlSheet1.Cells(IntRowOn, 6), Excel.Range).Text
                        End If

                        If intleaveEncashColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intleaveEncashColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intleaveEncashColumn).Text = CType(xlSheet1.Cells(IntRowOn, 7), Excel.Range).Text
                        End If
                        If intHelpContributionColumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn).Text = CType(xlSheet1.Cells(IntRowOn, 8), Excel.Range).Text
                        End If
                        If intcellphonededuncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intcellphonededuncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intcellphonededuncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 9), Excel.Range).Text
                        End If

                        If intcanteendeduncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intcanteendeduncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intcanteendeduncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 10), Excel.Range).Text
                        End If

                        If intclothdeduncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intclothdeduncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intclothdeduncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 11), Excel.Range).Text
                        End If
                        If intlwfcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intlwfcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intlwfcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 12), Excel.Range).Text
                        End If

                        If intvehicledeductioncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intvehicledeductioncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intvehicledeductioncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 13), Excel.Range).Text
                        End If

                        If intOtherDeductioncolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherDeductioncolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intOtherDeductioncolumn).Text = CType(xlSheet1.Cells(IntRowOn, 14), Excel.Range).Text
                        End If

                        If intHelpContributionColumn2 > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn2).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intHelpContributionColumn2).Text = CType(xlSheet1.Cells(IntRowOn, 15), Excel.Range).Text
                        End If
                        If intSplcolcolumn > 0 And sprAttaindenceReg_Sheet1.Cells(rowOn, intSplcolcolumn).Locked = False Then
                            sprAttaindenceReg_Sheet1.Cells(rowOn, intSplcolcolumn).Text = CType(xlSheet1.Cells(IntRowOn, 16), Excel.Range).Text
                        End If
                        ' As with names, only the first grid row with this code is updated.
                        Exit For
                    End If

                Next
            End If

            ' This moves to the next spreadsheet row whether or not a grid row matched. Unmatched
            ' spreadsheet rows are dropped without notice.
            IntRowOn = IntRowOn + 1
        Loop

        ' Any previous copy in the startup folder is deleted first, so SaveAs does not stop on an
        ' existing file.
        If IO.File.Exists(Application.StartupPath & "\Variable Allowance And Deduction.xls") Then IO.File.Delete(Application.StartupPath & "\Variable Allowance And Deduction.xls")
        ' The workbook is saved under the fixed name in the older .xls format. The file the user
        ' picked is not written back.
        xlWorkBook.SaveAs(Application.StartupPath & "\Variable Allowance And Deduction.xls", Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal)
        xlApp.Quit()
        ' This message is shown even when no spreadsheet row matched a grid row.
        MsgBox("Variable Allowance And Deduction Imported Successfully for Those Employee Code / Employee Name is match and Salary is not prepared", MsgBoxStyle.Information)

Ext_Err:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        ' The error text is appended directly after the method name, with no separator.
        MsgBox("Error at frmDeductorWiseEmployeepaymentStructure - ImportVariableAllowanceAndDeduction" & Err.Description)
        ' The workbook is closed without saving so that Quit is not held up by a save prompt.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        If xlApp IsNot Nothing Then xlApp.Quit()
        ' Resuming at Ext_Err restores the default cursor on both the success path and the failure
        ' path.
        Resume Ext_Err
    End Sub
    ''' <summary>
    ''' Builds and sends one message through a new Outlook instance. It returns True only when Send
    ''' completes without error. A non-empty senderEmail picks the matching Outlook account. A
    ''' non-empty sFilename is attached under sDisplayname.
    ''' </summary>
    Public Function SendEmailFromOutlook(ByVal sSubject As String, ByVal sBody As String, ByVal sTo As String, ByVal sCC As String, ByVal sFilename As String, ByVal sDisplayname As String, ByVal senderEmail As String, Optional blnShowError As Boolean = True) As Boolean

        On Error GoTo Err_SendEmailError
        ' The function starts at False, so any error before Send leaves the result False.
        SendEmailFromOutlook = False
        Dim oApp As New Outlook.Application 'can use GetObject if Outlook is already open and you want to use the open instance
        Dim oMsg As Outlook._MailItem
        Dim oAttachment As Outlook.Attachment
        oMsg = DirectCast(oApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook._MailItem)

        With oMsg
            .Subject = sSubject
            .Body = sBody
            ' Commas in the address lists become semicolons, so "a@x,b@y" is sent as "a@x;b@y",
            ' Outlook's recipient separator.
            .To = sTo.Replace(",", ";")
            .CC = sCC.Replace(",", ";")


            ' When no account matches senderEmail, SendUsingAccount is left unset.
            If senderEmail <> "" Then

                Dim oAccounts As Outlook.Accounts
                Dim i As Integer
                Dim oNS As Outlook.NameSpace

                '< get Outlook accounts and sort to select account to use

                oAccounts = .Session.Accounts
                ' Outlook collections are indexed from 1 to Count.
                For i = 1 To oAccounts.Count

                    Dim sSMTP As String
                    sSMTP = oAccounts.Item(i).SmtpAddress.ToLower
                    ' The comparison lowercases both sides but does not trim them. A stray space
                    ' in senderEmail prevents a match.
                    If senderEmail.ToLower = sSMTP Then
                        Dim oAccount As Outlook.Account
                        Dim oSender As Outlook.Recipient
                        ' select account to send from
                        oAccount = oAccounts.Item(i)
                        .SendUsingAccount = oAccount

                        ' optional. seems to work to indicate sender for GAL generation
                        oNS = .Session
                        oSender = oNS.CreateRecipient(sSMTP)
                        ' Sender is assigned through a late-bound object rather than the typed
                        ' mail item interface.
                        CObj(oMsg).Sender = oSender.AddressEntry

                        '> get Outlook accounts and sort to select account to use

                        Exit For 'account found so don't wast time with next
                    End If
                Next
            End If
            Dim strFilename As String
            Dim strDisplayname As String
            strFilename = sFilename
            strDisplayname = sDisplayname
            ' An empty file name means no attachment is added.
            If sFilename <> "" Then
                ' The attachment position equals the body length, which places it after the last
                ' character of the body text.
                Dim iPos As Integer = CInt(Int(sBody.Length))
                oAttachment = .Attachments.Add(strFilename,, iPos, strDisplayname)
            End If

            .Send()

            ' This line is reached only if Send raised no error. Any error jumps to the handler,
            ' which sets the result back to False.
            SendEmailFromOutlook = True
        End With
Ext_SendEmailError:
        Exit Function
Err_SendEmailError:
        ' The message box is suppressed while blnGeneratePayslipForAll is True, so a bulk run is
        ' not stopped by an error prompt. The caller must check the return value.
        If blnGeneratePayslipForAll = False Then MsgBox(Err.Description, MsgBoxStyle.Information)
        SendEmailFromOutlook = False
        Resume Ext_SendEmailError
    End Function
    ''' <summary>
    ''' Clears the payslip email status in the database for the active row's employee, month and
    ''' financial year, then marks the row as unsent in the grid.
    ''' </summary>
    Private Sub ResetMailStatusForSelectedEmployeeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetMailStatusForSelectedEmployeeToolStripMenuItem.Click
        On Error GoTo Err_Error
        ' The deductor number is joined into the SQL text, while the employee ID, year and month
        ' are passed as parameters.
        StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=0 Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
            " And EmployeeID=@EmployeeID" & _
            " And  FY=@FY And SalMonth=@SalMonth"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' The employee ID is read from column 0 of the currently active summary row.
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text.ToString)
        ' FY is stored as the first four characters of the financial year text shown in the combo
        ' box.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        ' A timeout of 0 lets the update wait without limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()
        ' The grid and intPayslipEmailStatus are changed only after ExecuteNonQuery succeeds. An
        ' error jumps past both lines, so the screen keeps its previous state.
        sprpaymentSummary_Sheet1.Rows(sprpaymentSummary_Sheet1.ActiveRowIndex).BackColor = Color.White
        ' The array is indexed by grid row, so it must stay aligned with the summary grid's row
        ' order.
        intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 0
Ext_Error:
        Exit Sub
Err_Error:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Ext_Error
    End Sub
End Class
