' Builds a bank salary-transfer text file and an on-screen copy of it in a spread sheet. Load
' prepares a parameterised employee and salary query and fills the bank list. GenerateAxisBankFile
' narrows that query to AXIS accounts, adds its values through AddTransferParameters, and writes
' fixed-width lines to a text file in a chosen folder. It mirrors each field into sprEtransferFile
' as it goes. The sender line needs the grand total, so it is finished and printed after the
' employee loop. The menu handlers print or export whichever spread has focus, and the option
' buttons switch which sheet is shown.
Imports System.Data.SqlClient
Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    Private Sub GenerateAxisBankFile()
        '        Declare variables
        Dim intindex As Integer
        Dim introwcount As Integer
        Dim strheader, data1, strdetline As String

        Dim sqlAdapter As New SqlDataAdapter
        Dim dsTable As New DataSet
        Dim dblTotalAmount As Double
        Dim objFolder As New FolderBrowserDialog
        ' Any runtime error jumps to ErrHandler, which logs it and resumes at ExitSub, so file
        ' number 1 is closed on both the success and the error path.
        On Error GoTo ErrHandler
        '   Clear spread and assign rows,columns
        sprEtransferFile_Sheet1.RowCount = 0
        ' Setting the row count to zero and then to 50 clears the previous output. The loop adds
        ' rows beyond 50 when needed.
        sprEtransferFile_Sheet1.RowCount = 50

        lblFileName.Visible = False
        ' Without the query that Load sets there is nothing to select, so the method stops before
        ' asking for a folder.
        If Trim(strETransferQuery) = "" Then Exit Sub

        If objFolder.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim strFileName As String
        strFileName = objFolder.SelectedPath
        ' Folder F and period P give the file name F\eSalaryP.txt. Opening it for output replaces
        ' any existing file.
        strFileName = strFileName & "\eSalary" & strSalPeriod & ".txt"

        lblFileName.Text = "Your Text file is created on - " & strFileName
        introwcount = 0
        FileOpen(1, strFileName, OpenMode.Output)

        'First Line in the file is the file header

        strdetline = "FILEHDR|CIS"
        ' Row 0 holds the file header spread across every column, matching the first line of the
        ' file.
        sprEtransferFile_Sheet1.Cells(introwcount, 0).ColumnSpan = sprEtransferFile_Sheet1.ColumnCount
        sprEtransferFile_Sheet1.Cells(introwcount, 0).Text = strdetline
        PrintLine(1, strdetline)

        introwcount = introwcount + 1
        'Second Line in the Text file is Sender Information
        'Bank Transaction Amount should be spaced for Maximum Length

        Dim strBankDetails(2) As String
        ' The combo text has the form "bank | account" as Load builds it, so element 1 is the
        ' account with a leading space, which is why it is trimmed. Text without a bar makes
        ' element 1 fail and ends the method through ErrHandler.
        strBankDetails = Split(cboBankList1.Text, "|")

        ' The first field is "00" plus the first three characters of the account, padded to six.
        ' An account of 123456789 gives "00123" plus one space.
        data1 = "00" & Microsoft.VisualBasic.Left(strBankDetails(1).ToString.Trim, 3)
        sprEtransferFile_Sheet1.Cells(introwcount, 0).Text = data1

        data1 = data1 & Space(6 - Len(data1))
        data1 = data1 & strBankDetails(1).ToString.Trim
        sprEtransferFile_Sheet1.Cells(introwcount, 1).Text = strBankDetails(1).ToString.Trim

        ' The account is padded to 16 characters. A longer account gives Space a negative count,
        ' which raises an error, and the method ends through ErrHandler.
        data1 = data1 & Space(16 - Len(strBankDetails(1).ToString.Trim))

        strdetline = "INR"
        sprEtransferFile_Sheet1.Cells(introwcount, 2).Text = strdetline
        data1 = data1 & strdetline
        data1 = data1 & Space(4 - Len(strdetline))

        strdetline = "DR"
        sprEtransferFile_Sheet1.Cells(introwcount, 3).Text = strdetline
        data1 = data1 & strdetline
        data1 = data1 & Space(3 - Len(strdetline))
        ' strheader keeps this debit line. The total and the "Salary" remark are appended after
        ' the loop, once every amount is known.
        strheader = data1

        If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()

        ' Resetting data1 lets the test further down start the body with the first employee's
        ' line.
        data1 = Nothing
        StrSql = strETransferQuery
        ' The base query ends in a Where clause, so this condition narrows it to bank names that
        ' contain AXIS in any letter case.
        StrSql = StrSql & " And Upper(C.BankName) LIKE '%AXIS%'"

        sqlAdapter = New SqlDataAdapter(StrSql, cnTpForms)
        ' The query holds the @Transfer placeholders, so it needs these values before Fill. A
        ' timeout of 0 lets the command run without a time limit.
        AddTransferParameters(sqlAdapter.SelectCommand)
        sqlAdapter.SelectCommand.CommandTimeout = 0
        sqlAdapter.Fill(dsTable, "EmployeeDetails")

        ' Each employee row becomes one CR line in data1 and one spread row. Row 0 is the header
        ' and row 1 the sender, so employees start at row 2.
        For intindex = 0 To dsTable.Tables(0).Rows.Count - 1
            introwcount = introwcount + 1
            If introwcount >= sprEtransferFile_Sheet1.RowCount - 1 Then
                sprEtransferFile_Sheet1.RowCount = sprEtransferFile_Sheet1.RowCount + 1
            End If

            ' A NULL account gives just "00", which is then padded to six characters like any
            ' other prefix.
            strdetline = "00" & Microsoft.VisualBasic.Left(IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("AccountNo")) = True, "", dsTable.Tables(0).Rows(intindex)("AccountNO")), 3)

            sprEtransferFile_Sheet1.Cells(introwcount, 0).Text = strdetline

            If data1 = Nothing Then
                data1 = strdetline
            Else
                data1 = data1 & strdetline
            End If
            data1 = data1 & Space(6 - Len(strdetline))
            strdetline = IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("AccountNo")) = True, "", dsTable.Tables(0).Rows(intindex)("AccountNO"))
            data1 = data1 & strdetline
            data1 = data1 & Space(16 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 1).Text = strdetline

            strdetline = "INR"
            data1 = data1 & strdetline
            data1 = data1 & Space(4 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 2).Text = strdetline

            strdetline = "CR"
            data1 = data1 & strdetline
            data1 = data1 & Space(3 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 3).Text = strdetline
            sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing

            strdetline = "0"
            ' The amount is stored as text with NULL read as 0 and padded to 11 characters. The
            ' same value is added to the running total, so 25000.5 and 14000 sum to 39000.5.
            strdetline = IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("SalaryPayable")) = True, 0, dsTable.Tables(0).Rows(intindex)("SalaryPayable"))
            dblTotalAmount = dblTotalAmount + IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("SalaryPayable")) = True, 0, dsTable.Tables(0).Rows(intindex)("SalaryPayable"))

            sqlCmdTPForms = Nothing

            data1 = data1 & strdetline
            data1 = data1 & Space(11 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 4).Text = strdetline

            'Bank Transaction Remarks
            strdetline = IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("FIrstName")) = True, "", dsTable.Tables(0).Rows(intindex)("FirstName"))
            ' The remark is the upper-cased first letters of the first and last names, padded to
            ' three, so names starting "a" and "r" give "AR ". The spread cell shows the full name
            ' instead.
            strdetline = UCase(Microsoft.VisualBasic.Left(strdetline, 1))
            strdetline = strdetline & UCase(Microsoft.VisualBasic.Left(IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("LastName")) = True, "", dsTable.Tables(0).Rows(intindex)("LastName")), 1))
            data1 = data1 & strdetline
            data1 = data1 & Space(3 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 5).Text = CStr(IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("FIrstName")) = True, "", dsTable.Tables(0).Rows(intindex)("FirstName")) + Space(1) + IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("LastName")) = True, "", dsTable.Tables(0).Rows(intindex)("LastName")))

            ' A set strBranchPrefix replaces the first letter of the branch name. Either value is
            ' padded to two characters, so a longer prefix raises an error.
            If strBranchPrefix = Nothing Then
                strdetline = IIf(IsDBNull(dsTable.Tables(0).Rows(intindex)("Branch")) = True, "", dsTable.Tables(0).Rows(intindex)("Branch"))
                strdetline = UCase(Microsoft.VisualBasic.Left(strdetline, 1))
            Else
                strdetline = strBranchPrefix
            End If


            data1 = data1 & strdetline
            data1 = data1 & Space(2 - Len(strdetline))
            sprEtransferFile_Sheet1.Cells(introwcount, 6).Text = strdetline

            ' The salary period ends the line unpadded, and CRLF then separates it from the next
            ' employee's line.
            strdetline = strSalPeriod
            data1 = data1 & strdetline
            sprEtransferFile_Sheet1.Cells(introwcount, 7).Text = strdetline

            data1 = data1 & vbCrLf

        Next
        ' Row 1 is the sender row, which gets its total and remark only now.
        introwcount = 1
        strdetline = dblTotalAmount.ToString
        strheader = strheader & strdetline
        strheader = strheader & Space(11 - Len(strdetline))
        sprEtransferFile_Sheet1.Cells(introwcount, 4).Text = strdetline
        sprEtransferFile_Sheet1.Cells(introwcount, 5).ColumnSpan = 2
        sprEtransferFile_Sheet1.Cells(introwcount, 5).Text = ("Salary")
        strheader = strheader & "Salary"
        strheader = strheader & Space(10 - Len("Salary"))
        ' The file order is header, sender line, then all detail lines, even though the detail
        ' lines were built first.
        PrintLine(1, strheader)
        PrintLine(1, data1)

        FileClose(1)
        lblFileName.Text = lblFileName.Text
        lblFileName.Visible = True
' This cleanup is shared by normal completion and by the error handler's Resume.
ExitSub:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        FileClose(1)
        Exit Sub
ErrHandler:
        LogError(Err.Description, "frmESalaryTransfer-GenerateAxisBankFile", True)
        Resume ExitSub
    End Sub
    Private Sub sprEtransferFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sprEtransferFile.Click

    End Sub

    Private Sub frmESalaryTransfer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmESalaryTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The employees paid in the month the salary screen handed on (strMonth, strFinancialYear),
            ' with the account each uses for salary transfer; the bank handlers add their own bank
            ' filter and order, and its values through AddTransferParameters.
            strETransferQuery = "Select D.EmployeeID,D.EmpID,D.SrNo,D.FirstName,D.MiddleName,D.LastName,C.BankName,C.BranchName,C.BranchName As Branch," & _
                " C.AccountNo,C.IFSCCode,C.BSRCode,A.SalaryPayable From [Monthly Salary Details] A" & _
                " Inner Join [EmployeeInfo] D On D.EmployeeId=A.EmployeeID" & _
                " Inner Join [DeductorBankDetails] C On C.AssesseeNo=D.AssesseeNo" & _
                " Where A.DeductorAssesseeNo=@TransferAssesseeNo And D.DeductorId=@TransferDeductorId" & _
                " And A.FY=@TransferFY And Upper(A.SalMonth)=@TransferMonth And C.UseForSalaryTransfer=1"
            ' The organisation's own accounts, as "bank | account number", which the handlers split.
            cboBankList1.Items.Clear()
            Dim dtBanks As New DataTable
            ' The list holds only accounts of the current deductor with a bank name, ordered by
            ' bank. Each item is written as "name | account", which the generate and print
            ' handlers split on the bar.
            Dim adBanks As New SqlDataAdapter("Select BankName,AccountNo From [DeductorBankDetails] Where AssesseeNo=@AssesseeNo And BankName Is Not Null Order By BankName", cnTpForms)
            adBanks.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            adBanks.Fill(dtBanks)
            For Each drBank As DataRow In dtBanks.Rows
                cboBankList1.Items.Add(drBank("BankName").ToString.Trim & " | " & drBank("AccountNo").ToString.Trim)
            Next
        Catch ex As Exception
            ' A failure here is logged and the form stays open with whatever it loaded up to that
            ' point.
            LogError(ex.ToString, "frmESalaryTransfer - frmESalaryTransfer_Load", True)
        End Try
    End Sub
    ''' <summary>The values of strETransferQuery, as Load takes them from the salary screen.</summary>
    Private Sub AddTransferParameters(ByVal cmd As SqlCommand)
        cmd.Parameters.AddWithValue("@TransferAssesseeNo", intDeductorAssesseeNo)
        cmd.Parameters.AddWithValue("@TransferDeductorId", intDeductorId)
        ' Val reads the first four characters of strFinancialYear as a number, so a non-numeric
        ' start gives "0".
        cmd.Parameters.AddWithValue("@TransferFY", Val(Microsoft.VisualBasic.Left(strFinancialYear, 4)).ToString)
        ' The month is upper-cased because the query compares it with Upper(A.SalMonth), which
        ' makes the match case-insensitive.
        cmd.Parameters.AddWithValue("@TransferMonth", UCase(strMonth))
    End Sub

    Sub New()
        InitializeComponent()
        ' The form opens inside the main form's default instance as an MDI child.
        MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    Private Sub PrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSheetToolStripMenuItem.Click
        ' The print title uses the bank name from the selection, so nothing is printed until a
        ' bank is chosen.
        If cboBankList1.SelectedIndex = -1 Then Exit Sub
        Dim strBankDetails(2) As String
        strBankDetails = Split(cboBankList1.Text, "|")
        ' The title has two centred lines: the organisation's name in 12-point bold, then a
        ' 9-point bold line naming the bank.
        Dim PrintSheet As String = "/c/fz" & Chr(34) & "12" & Chr(34) & "/fb1" & Chr(32) & frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text & "/n" & "/c/fz" & Chr(34) & "9" & Chr(34) & "/fb1 List of Employees whose salary is transferred to " & strBankDetails(0).ToString.Trim
        ' The generated-file sheet is printed when it has focus; in every other case sprFile is
        ' printed.
        If ActiveControl.Name = "sprEtransferFile" Then
            PrintSpreadSheet(sprEtransferFile, PrintSheet, "TaxPro " & vbNewLine & "Generated On " & Date.Now.ToString)
        Else
            PrintSpreadSheet(sprFile, PrintSheet, "TaxPro " & vbNewLine & "Generated On " & Date.Now.ToString)
        End If
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Try
            ' The export runs only when a spread control has focus, and otherwise the click does
            ' nothing.
            If TypeOf ActiveControl Is FarPoint.Win.Spread.FpSpread Then
                ExportoExcel(ActiveControl)
            End If
        Catch ex As Exception
            LogError(ex.Message, "ExportToExcelToolStripMenuItem_Click", True)
        Finally
            Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each format option shows its own sheet and hides the others, so one of these four sheets is
    ''' visible.
    ''' </summary>
    Private Sub optFormat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFormat1.CheckedChanged
        sprFile.Visible = True
        sprFile2.Visible = False
        sprFile3.Visible = False
        sprFile4.Visible = False
    End Sub

    Private Sub optFormat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFormat2.CheckedChanged
        sprFile.Visible = False
        sprFile2.Visible = True
        sprFile3.Visible = False
        sprFile4.Visible = False
    End Sub
End Class
