' Two routines build bank-specific salary payment sheets from the shared transfer query
' (strETransferQuery), narrowed by a bank-name filter and bound through AddTransferParameters. The
' Saraswat routine fills a grid with bank and employee details, then runs one more lookup per
' employee for the payable amount. The HDFC routine takes the amount straight from the query
' result, can add a summed total row, then asks for a file path and exports the grid through
' ExportReport. Both use the form-level StrSql, cnTpForms, sqlCmdTPForms and sqlReaderTPForms, and
' send errors to LogError before jumping to a shared cleanup label.
Imports System.IO
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sprSaraswatBank with one row per matching employee: serial number, IFSC, account, BSR
    ''' code, branch, employee ID, full name and payable amount. It only fills the grid and writes
    ''' no file.
    ''' </summary>
    Private Sub GenerateSaraswatBankFile(ByVal strSaraswatBank As String, ByVal strAcNo As String)
        On Error GoTo Err_Handler
        Dim strCurrDir As String
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim fldr As FolderBrowserDialog = New FolderBrowserDialog
        Dim intcounter1 As Integer = -1
        Dim strAcName As String = ""
        Dim strAcNo_ As String = ""
        Dim strAmount As String = ""
        Dim dblAmount As Long = 0

        ' Setting RowCount to 0 first discards rows from any earlier run; the sheet then starts
        ' again with 50 empty rows.
        sprSaraswatBank_Sheet1.RowCount = 0
        sprSaraswatBank_Sheet1.RowCount = 50

        StrSql = strETransferQuery
        ' The upper-cased LIKE test matches any bank name that contains SARA, in any letter case.
        StrSql = StrSql & " And Upper(C.BankName) LIKE '%SARA%'"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        ' The base query refers to named parameters, so they must be bound to the adapter's
        ' command before Fill.
        AddTransferParameters(da.SelectCommand)
        ' A timeout of 0 lets the query run without a time limit.
        da.SelectCommand.CommandTimeout = 0
        da.Fill(ds, "EmployeeDetails")
        Dim strAcNoTemp As String
        For MyI As Integer = 0 To ds.Tables(0).Rows.Count - 1
            intcounter1 = intcounter1 + 1
            ' This keeps at least one spare row below the data. For example, with 50 rows, writing
            ' index 49 first grows the sheet to 51.
            If intcounter1 >= sprSaraswatBank_Sheet1.RowCount - 1 Then
                sprSaraswatBank_Sheet1.RowCount = sprSaraswatBank_Sheet1.RowCount + 1
            End If
            sprSaraswatBank_Sheet1.Cells(intcounter1, 0).Text = intcounter1 + 1
            ' Null columns are shown as 0 rather than left blank.
            sprSaraswatBank_Sheet1.Cells(intcounter1, 1).Text = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("IFSCCode")) = True, 0, ds.Tables(0).Rows(MyI)("IFSCCode"))
            strAcNoTemp = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("AccountNo")) = True, 0, ds.Tables(0).Rows(MyI)("AccountNo"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 2).Text = strAcNoTemp
            strAcNoTemp = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("BSRCode")) = True, 0, ds.Tables(0).Rows(MyI)("BSRCode"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 3).Text = strAcNoTemp
            strAcNoTemp = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("BranchName")) = True, 0, ds.Tables(0).Rows(MyI)("BranchName"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 4).Text = strAcNoTemp
            sprSaraswatBank_Sheet1.Cells(intcounter1, 5).Text = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("EmpID")) = True, 0, ds.Tables(0).Rows(MyI)("EmpID"))
            ' The full name is built as first, middle and last parts joined by single spaces. Trim
            ' strips only the ends, so an empty middle name leaves two spaces between first and
            ' last.
            sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text = IIf(IsDBNull(ds.Tables(0).Rows(MyI)("FirstName")) = True, "", ds.Tables(0).Rows(MyI)("FirstName"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text = sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text & Space(1) & IIf(IsDBNull(ds.Tables(0).Rows(MyI)("MiddleName")) = True, "", ds.Tables(0).Rows(MyI)("MiddleName"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text = sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text & Space(1) & IIf(IsDBNull(ds.Tables(0).Rows(MyI)("LastName")) = True, "", ds.Tables(0).Rows(MyI)("LastName"))
            sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text = Trim(sprSaraswatBank_Sheet1.Cells(intcounter1, 6).Text)

            ' The shared reader is closed before it is reused for this row. A SqlConnection allows
            ' only one open reader at a time unless MARS is on. This line expects sqlReaderTPForms
            ' to have been set before this routine runs.
            Call sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing
            ' If no salary row matches, the amount stays "0".
            strAmount = "0"
            StrSql = "Select SalaryPayable " & _
                        "From [Monthly Salary Details] " & _
                        "Where DeductorAssesseeNo=@DeductorAssesseeNo" & _
                            " And  EmployeeID=@EmployeeID" & _
                            " And FY=@FY And  SalMonth=@SalMonth "

            sqlCmdTPForms = New System.Data.SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", ds.Tables(0).Rows(MyI)("EmployeeId"))
            ' FY is matched on the first four characters of strFinancialYear, and the month name
            ' is compared in upper case.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", VB.Left(strFinancialYear, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", UCase(strMonth))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read = True Then
                ' A null SalaryPayable is shown as 0, and the value is also added to the running
                ' dblAmount.
                strAmount = IIf(IsDBNull(sqlReaderTPForms(0)) = True, 0, sqlReaderTPForms(0)).ToString
                dblAmount += IIf(IsDBNull(sqlReaderTPForms(0)) = True, 0, sqlReaderTPForms(0))
            End If
            sqlReaderTPForms.Close()
            StrSql = Nothing
            sqlCmdTPForms = Nothing

            sprSaraswatBank_Sheet1.Cells(intcounter1, 7).Text = strAmount

        Next
        If sqlReaderTPForms.IsClosed = False Then Call sqlReaderTPForms.Close()

' Both the normal path and the error path (through Resume) reach this point, so the shared reader
' is closed either way.
ExitCode:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then Call sqlReaderTPForms.Close()

        Exit Sub
Err_Handler:
        Call LogError(Err.Description, "frmESalaryTransfer-GenerateSaraswatBankFile", True)
        Resume ExitCode
    End Sub

    ''' <summary>
    ''' Builds a three-column HDFC sheet in sprFile (account number, amount, name), can append a
    ''' total row, and exports the sheet to an .xls file the user chooses.
    ''' </summary>
    Private Sub GenerateHDFCBankFile()
        On Error GoTo Errhandler
        Dim strCurrDir As String
        Dim strCsvEthenceHead As String
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim fldr As FolderBrowserDialog = New FolderBrowserDialog
        Dim intcounter1 As Integer = -1
        Dim strAcName As String = ""
        Dim strAcNo_ As String = ""
        Dim strAmount As String = ""
        Dim strOutputFile As String = ""
        Dim dblAmount As Long = 0
        Dim strBranchCode, strBranchName, strAccountNumber As String

        Dim oFileDialog As SaveFileDialog = New SaveFileDialog
        Dim SheetViewTemp As New SheetView
        Dim FpSpreadTemp As FpSpread
        Dim LineBorderTemp As LineBorder
        Dim intTemp As Integer
        Dim intRowCount As Integer


        ' The answer is kept in the form-level flag, which later decides both the total row and
        ' whether header rows are exported.
        If MsgBox("Do you want to show the Header Name (Account No,Amount, Name) and Total Amount Row in Excel Sheet", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            blnIncludeHeaderAndTotalRow = True
        Else
            blnIncludeHeaderAndTotalRow = False
        End If

        Dim arrTemp(2) As String
        arrTemp = Split(cboBankList1.Text, "|")

        ' FpSpreadTemp refers to sprFile, so the export below writes the grid that this loop
        ' fills.
        FpSpreadTemp = sprFile
        With SheetViewTemp
            .ColumnCount = 3
            .RowCount = 10
        End With

        sprFile_Sheet1.ColumnHeader.Cells(0, 0).Text = "Account No"
        sprFile_Sheet1.ColumnHeader.Cells(0, 1).Text = "Amount"
        sprFile_Sheet1.ColumnHeader.Cells(0, 2).Text = "Customer Name"

        StrSql = strETransferQuery
        StrSql &= " And Upper(C.BankName) LIKE '%HDFC%'"

        ds.Clear()
        da = New SqlDataAdapter(StrSql, cnTpForms)
        AddTransferParameters(da.SelectCommand)
        da.Fill(ds, "EmployeePaymentDetails")
        ' Passing True clears only the data left from an earlier run; the header texts set above
        ' stay in place.
        sprFile_Sheet1.ClearRange(0, 0, sprFile_Sheet1.RowCount, sprFile_Sheet1.ColumnCount, True)
        intTemp = -1

        For I As Integer = 0 To ds.Tables(0).Rows.Count - 1
            intTemp = intTemp + 1
            If intTemp >= sprFile_Sheet1.RowCount - 1 Then
                sprFile_Sheet1.RowCount = sprFile_Sheet1.RowCount + 1
            End If

            sprFile_Sheet1.Cells(intTemp, 0).Text = IIf(IsDBNull(ds.Tables(0).Rows(I)("AccountNo")) = True, "", ds.Tables(0).Rows(I)("AccountNo"))
            ' Here SalaryPayable comes from the transfer query itself, so each row needs no second
            ' lookup.
            strAmount = IIf(IsDBNull(ds.Tables(0).Rows(I)("SalaryPayable")) = True, 0, ds.Tables(0).Rows(I)("SalaryPayable")).ToString
            dblAmount += IIf(IsDBNull(ds.Tables(0).Rows(I)("SalaryPayable")) = True, 0, ds.Tables(0).Rows(I)("SalaryPayable"))
            sprFile_Sheet1.Cells(intTemp, 1).Text = strAmount
            sprFile_Sheet1.Cells(intTemp, 2).Text = IIf(IsDBNull(ds.Tables(0).Rows(I)("FirstName")) = True, "", ds.Tables(0).Rows(I)("FirstName"))
            sprFile_Sheet1.Cells(intTemp, 2).Text = sprFile_Sheet1.Cells(intTemp, 2).Text & Space(1) & IIf(IsDBNull(ds.Tables(0).Rows(I)("MiddleName")) = True, "", ds.Tables(0).Rows(I)("MiddleName"))
            sprFile_Sheet1.Cells(intTemp, 2).Text = sprFile_Sheet1.Cells(intTemp, 2).Text & Space(1) & IIf(IsDBNull(ds.Tables(0).Rows(I)("LastName")) = True, "", ds.Tables(0).Rows(I)("LastName"))
            sprFile_Sheet1.Cells(intTemp, 2).Text = Trim(sprFile_Sheet1.Cells(intTemp, 2).Text)

        Next

        ' intTemp now points at the row just after the last data row. That row holds the total.
        intTemp = intTemp + 1
        If intTemp >= sprFile_Sheet1.RowCount - 1 Then
            sprFile_Sheet1.RowCount = sprFile_Sheet1.RowCount + 1
        End If

        If blnIncludeHeaderAndTotalRow = True Then
            LineBorderTemp = New LineBorder(Color.Black)
            ' With three data rows (indices 0 to 2), intTemp is 3, so the formula is Sum(B1:B3) in
            ' the fourth row. Spreadsheet row numbers start at 1, so B1:Bn covers exactly the data
            ' rows.
            sprFile_Sheet1.Cells(intTemp, 1).Formula = "Sum(B1:B" & intTemp & ")"
            sprFile_Sheet1.Rows(intTemp).Border = LineBorderTemp
        End If

        oFileDialog.Filter = "Microsoft Excel Files (*.xls)|*.xls"

        oFileDialog.FilterIndex = 1
        ' Cancelling leaves the routine at once and skips the cleanup block.
        If oFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        strOutputFile = oFileDialog.FileName
        ' OpenOrCreate makes sure the file exists before the export writes to it. The stream is
        ' closed straight away so it does not hold the file.
        Dim f As New IO.FileStream(strOutputFile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        f.Close()
        If blnIncludeHeaderAndTotalRow = True Then
            ' When headers were requested, the column header row count is passed so those rows go
            ' into the export; 0 leaves them out.
            ExportReport(FpSpreadTemp, strOutputFile, FpSpreadTemp.ActiveSheet.ColumnHeader.RowCount)
        Else
            ExportReport(FpSpreadTemp, strOutputFile, 0)
        End If
ExitCode:

        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then Call sqlReaderTPForms.Close()
        ' This closes VB file number 1 if it was left open.
        FileClose(1)
        Exit Sub

Errhandler:
        Call LogError(Err.Description, "frmESalaryTransfer-GenerateHDFCBankFile", True)
        Resume ExitCode
    End Sub

End Class
