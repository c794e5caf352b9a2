Imports System.Data.SqlClient
Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the salary transfer text file for an Oriental Bank account, as the Axis file is
    ''' written: in a chosen folder, eSalary&lt;period&gt;.txt holds one debit line for the company's
    ''' account strAcNo with the total, then one credit line per employee whose bank name holds
    ''' strBankName (or "OBC"), with account, net pay and name, fields joined by "|". The lines are
    ''' also shown in whichever grid the caller made visible.
    ''' </summary>
    Private Sub GenerateOBCBankFile(ByVal strBankName As String, ByVal strAcNo As String)
        On Error GoTo ErrHandler
        Dim objFolder As New FolderBrowserDialog
        Dim dsTable As New DataSet
        Dim dblTotalAmount As Double = 0
        Dim strLines As String = ""
        Dim sheet As FarPoint.Win.Spread.SheetView = IIf(sprFile.Visible, sprFile_Sheet1, sprEtransferFile_Sheet1)

        lblFileName.Visible = False
        If Trim(strETransferQuery) = "" Then Exit Sub
        If objFolder.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim strFileName As String = objFolder.SelectedPath & "\eSalary" & strSalPeriod & ".txt"

        If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        StrSql = strETransferQuery & " And (Upper(C.BankName) LIKE @BankName Or Upper(C.BankName) LIKE '%OBC%')"
        Dim sqlAdapter As New SqlDataAdapter(StrSql, cnTpForms)
        AddTransferParameters(sqlAdapter.SelectCommand)
        sqlAdapter.SelectCommand.Parameters.AddWithValue("@BankName", "%" & UCase(strBankName) & "%")
        sqlAdapter.SelectCommand.CommandTimeout = 0
        sqlAdapter.Fill(dsTable, "EmployeeDetails")

        sheet.RowCount = 0
        sheet.RowCount = dsTable.Tables(0).Rows.Count + 1
        For intIndex As Integer = 0 To dsTable.Tables(0).Rows.Count - 1
            Dim drEmployee As DataRow = dsTable.Tables(0).Rows(intIndex)
            Dim strAccount As String = drEmployee("AccountNo").ToString.Trim
            Dim dblAmount As Double = Val(drEmployee("SalaryPayable").ToString)
            Dim strName As String = Trim(Trim(drEmployee("FirstName").ToString & " " & drEmployee("MiddleName").ToString) & " " & drEmployee("LastName").ToString)
            dblTotalAmount = dblTotalAmount + dblAmount
            strLines = strLines & strAccount & "|" & dblAmount.ToString & "|CR|" & strName & vbCrLf
            sheet.Cells(intIndex + 1, 0).Text = strAccount
            sheet.Cells(intIndex + 1, 1).Text = dblAmount.ToString
            sheet.Cells(intIndex + 1, 2).Text = strName
        Next
        sheet.Cells(0, 0).Text = strAcNo
        sheet.Cells(0, 1).Text = dblTotalAmount.ToString
        sheet.Cells(0, 2).Text = "Salary " & strSalPeriod

        FileOpen(1, strFileName, OpenMode.Output)
        PrintLine(1, strAcNo & "|" & dblTotalAmount.ToString & "|DR|Salary " & strSalPeriod)
        Print(1, strLines)
        FileClose(1)
        lblFileName.Text = "Your Text file is created on - " & strFileName
        lblFileName.Visible = True

ExitSub:
        StrSql = Nothing
        FileClose(1)
        Exit Sub
ErrHandler:
        LogError(Err.Description, "frmESalaryTransfer-GenerateOBCBankFile", True)
        Resume ExitSub
    End Sub

End Class
