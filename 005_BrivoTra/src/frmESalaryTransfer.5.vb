' Handles the bank picked in the salary e-transfer form's bank list by choosing which grid is
' shown and which listing is built. The combo text is split on "|", and the first four letters of
' its first part pick a bank-specific generator for Axis, HDFC, Oriental or Saraswat. Any other
' bank falls to a generic listing that runs the shared e-transfer query and fills three grids at
' once, one row per employee plus a total row. The fourth format option separately switches the
' view to its own wide grid. The generic path uses the form-level command and reader fields, which
' the handler's exit step clears and closes.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient

Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error in any branch is logged and control resumes at Exit_Err, so the command field is
    ''' always cleared before leaving.
    ''' </summary>
    Private Sub cboBankList1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBankList1.SelectedIndexChanged
        On Error GoTo err_Renamed
        ' A cleared selection gives -1; nothing is built then.
        If cboBankList1.SelectedIndex = -1 Then Exit Sub
        Dim strTemp_ARRAY(2) As String
        ' Split replaces the declared array, so its length follows the text. Text without "|"
        ' gives one element, and the branches that read index 1 then raise an error that the
        ' handler logs.
        strTemp_ARRAY = Split(cboBankList1.Text, "|")
        ' Only four letters are compared, so "Hdfc Bank|x" gives "HDFC" and any name starting
        ' "Oriental" lands in the ORIE case.
        Select Case UCase(Strings.Left(strTemp_ARRAY(0).ToString.Trim, 4))
            Case "AXIS"
                sprFile.Visible = False
                optFormat1.Visible = False
                optFormat2.Visible = False
                optFormat3.Visible = False
                optFormat4.Visible = False
                sprEtransferFile.Visible = True
                sprSaraswatBank.Visible = False
                GenerateAxisBankFile()

            Case "HDFC"
                optFormat1.Visible = False
                optFormat2.Visible = False
                optFormat3.Visible = False
                optFormat4.Visible = False
                sprFile.Visible = True
                sprEtransferFile.Visible = False
                sprSaraswatBank.Visible = False
                GenerateHDFCBankFile()

            Case "ORIE" ''ORIENTAL BANK
                optFormat1.Visible = False
                optFormat2.Visible = False
                optFormat3.Visible = False
                optFormat4.Visible = False
                sprFile.Visible = True
                sprEtransferFile.Visible = False
                sprSaraswatBank.Visible = False
                ' The first part (bank name) and the second part of the combo text are both passed
                ' on, already trimmed.
                GenerateOBCBankFile(strTemp_ARRAY(0).ToString.Trim, strTemp_ARRAY(1).ToString.Trim)

            Case "SARA"
                optFormat1.Visible = False
                optFormat2.Visible = False
                optFormat3.Visible = False
                optFormat4.Visible = False
                sprFile.Visible = False
                sprEtransferFile.Visible = False
                sprSaraswatBank.Visible = True
                GenerateSaraswatBankFile(strTemp_ARRAY(0).ToString.Trim, strTemp_ARRAY(1).ToString.Trim)

            Case Else
                sprSaraswatBank.Visible = False

                '''CODE TO GENERATE TEXT FILE FOR ORIENTAL BANK STARTED 27.02.2014

                If UCase(Strings.Left(strTemp_ARRAY(0).ToString.Trim, 8)) = "ORIENTAL" Or UCase(strTemp_ARRAY(0)) = "OBC" Then
                    sprFile.Visible = False
                    sprEtransferFile.Visible = True
                    GenerateOBCBankFile(strTemp_ARRAY(0).ToString.Trim, strTemp_ARRAY(1).Trim)
                    GoTo Exit_Err
                End If

                '''CODE TO GENERATE TEXT FILE FOR ORIENTAL BANK ENDED 27.02.2014

                StrSql = strETransferQuery
                ' Format 4 lists every bank, so the bank filter is dropped. The @BankName
                ' parameter below is added under the same test, so the two must change together.
                If optFormat4.Checked = False Then
                    StrSql = StrSql + " And Upper(C.BankName) LIKE @BankName"
                Else
                    sprFile4.Width = Screen.PrimaryScreen.WorkingArea.Width - (50)
                End If
                ' Employee-code order wins over serial-number order; with neither flag set, rows
                ' come by first name, descending.
                If blnAlwaysSortEmployeeByCode = True Then
                    StrSql = StrSql + " Order By D.EmpID"
                ElseIf blnSortEmployeeBySrNo = True Then
                    StrSql = StrSql + " Order By D.SrNo"
                Else
                    StrSql = StrSql + " Order By D.FirstName DESC"
                End If
                Dim objCell As New TextCellType
                sprFile.Visible = True
                sprEtransferFile.Visible = False
                ' sprFile and sprFile2 are emptied here, so no old grand-total span is left. sprFile4
                ' reuses its old rows and is cut back to size once the grand total is written.
                sprFile_Sheet1.RowCount = 0
                sprFile2_Sheet1.RowCount = 0

                sprFile_Sheet1.Columns(0).Label = "Customer Name"
                sprFile_Sheet1.Columns(2).Label = "Account No."
                sprFile2_Sheet1.Columns(0).Label = UCase(strTemp_ARRAY(0).ToString.Trim) & " Account No."
                sprFile2_Sheet1.Columns(1).Label = "Name"
                sprFile2_Sheet1.Columns(2).Label = "Net Pay"
                ' Format 3 is not made visible on this path.
                optFormat1.Visible = True
                optFormat2.Visible = True
                optFormat4.Visible = True
                Dim lngCount As Integer
                Dim dblTotal As Double
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' AddTransferParameters supplies the parameters the shared query needs. The bank
                ' filter is matched as a substring, e.g. "%SBI%".
                AddTransferParameters(sqlCmdTPForms)
                If optFormat4.Checked = False Then
                    sqlCmdTPForms.Parameters.AddWithValue("@BankName", "%" + strTemp_ARRAY(0).ToString.Trim + "%")
                End If
                ' A timeout of 0 lets the query run without limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows = True Then
                    While sqlReaderTPForms.Read()
                        ' Each sheet grows by one row only when the next index reaches its last
                        ' row. From 0 rows this keeps RowCount at lngCount+1, while sprFile4's
                        ' leftover rows are reused until they run out.
                        If lngCount >= sprFile_Sheet1.RowCount - 1 Then sprFile_Sheet1.RowCount = sprFile_Sheet1.RowCount + 1
                        If lngCount >= sprFile2_Sheet1.RowCount - 1 Then sprFile2_Sheet1.RowCount = sprFile2_Sheet1.RowCount + 1
                        If lngCount >= sprFile4_Sheet1.RowCount - 1 Then sprFile4_Sheet1.RowCount = sprFile4_Sheet1.RowCount + 1
                        sprFile_Sheet1.Cells(lngCount, 2).CellType = objCell
                        ' Column 2 gets a text cell type. A non-breaking space Chr(160) is
                        ' appended to each account number here and in the other grids, and to bank
                        ' name and IFSC in sprFile4.
                        sprFile_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AccountNo")) = True, "", sqlReaderTPForms.Item("AccountNo")) + Chr(160)
                        sprFile_Sheet1.Cells(lngCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryPayable")) = True, 0, sqlReaderTPForms.Item("SalaryPayable"))
                        ' A null salary counts as 0. For salaries 12500.5 and 8000.25 the total
                        ' becomes 20500.75.
                        dblTotal += Val(IIf(IsDBNull(sqlReaderTPForms.Item("SalaryPayable")) = True, 0, sqlReaderTPForms.Item("SalaryPayable")))

                        ' Joins first and middle, trims, then adds the last name. With first
                        ' "ABC", middle null and last "XYZ", Trim("ABC ") gives "ABC", so the
                        ' result is "ABC XYZ". With a null last name a trailing space remains.
                        sprFile_Sheet1.Cells(lngCount, 0).Text = Trim(IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName")) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName"))) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName"))


                        sprFile2_Sheet1.Cells(lngCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AccountNo")) = True, "", sqlReaderTPForms.Item("AccountNo")) + Chr(160)
                        sprFile2_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryPayable")) = True, 0, sqlReaderTPForms.Item("SalaryPayable"))
                        sprFile2_Sheet1.Cells(lngCount, 1).Text = Trim(IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName")) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName"))) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName"))

                        sprFile4_Sheet1.Cells(lngCount, 0).Text = Trim(IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName")) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName"))) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName"))
                        sprFile4_Sheet1.Cells(lngCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AccountNo")) = True, "", sqlReaderTPForms.Item("AccountNo")) + Chr(160)
                        sprFile4_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("BankName")) = True, "", sqlReaderTPForms.Item("BankName")) + Chr(160)
                        sprFile4_Sheet1.Cells(lngCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("IFSCCode")) = True, "", sqlReaderTPForms.Item("IFSCCode")) + Chr(160)
                        sprFile4_Sheet1.Cells(lngCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryPayable")) = True, 0, sqlReaderTPForms.Item("SalaryPayable"))
                        lngCount = lngCount + 1

                    End While
                End If
                ' The total row sits just after the data rows. With no rows read it is row 0 and
                ' shows 0.
                If lngCount >= sprFile_Sheet1.RowCount - 1 Then sprFile_Sheet1.RowCount = sprFile_Sheet1.RowCount + 1
                If lngCount >= sprFile2_Sheet1.RowCount - 1 Then sprFile2_Sheet1.RowCount = sprFile2_Sheet1.RowCount + 1
                If lngCount >= sprFile4_Sheet1.RowCount - 1 Then sprFile4_Sheet1.RowCount = sprFile4_Sheet1.RowCount + 1
                sprFile_Sheet1.Cells(lngCount, 0).Text = "GRAND TOTAL"
                sprFile2_Sheet1.Cells(lngCount, 0).Text = "GRAND TOTAL"
                sprFile4_Sheet1.Cells(lngCount, 3).Text = "TOTAL"
                sprFile_Sheet1.Cells(lngCount, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                ' In sprFile2 the label spans the account and name columns so the total lines up
                ' under Net Pay. sprFile4 instead puts "TOTAL" under the IFSC column.
                sprFile2_Sheet1.Cells(lngCount, 0).ColumnSpan = 2
                sprFile2_Sheet1.Cells(lngCount, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                sprFile2_Sheet1.Cells(lngCount, 2).Text = Math.Round(dblTotal, 2).ToString
                sprFile4_Sheet1.Cells(lngCount, 4).Text = Math.Round(dblTotal, 2).ToString
                sprFile_Sheet1.Cells(lngCount, 1).Text = Math.Round(dblTotal, 2).ToString
                ' Setting RowCount to lngCount+1 cuts off any rows sprFile4 kept from an earlier
                ' listing, so the total row is last.
                sprFile2_Sheet1.RowCount = lngCount + 1
                sprFile4_Sheet1.RowCount = lngCount + 1
                sprFile_Sheet1.RowCount = lngCount + 1

        End Select
' The bank-specific branches and the OBC GoTo also end here, so the shared command field is
' cleared and the shared reader closed on every exit.
Exit_Err:
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub
err_Renamed:
        LogError(Err.Description, "frmESalaryTransfer cboBankList_ClickEvent", True)
        Resume Exit_Err
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking. Either way sprFile4 becomes the only grid shown, sized
    ''' to the screen's working width less 50.
    ''' </summary>
    Private Sub optFormat4_CheckedChanged(sender As Object, e As EventArgs) Handles optFormat4.CheckedChanged
        sprFile.Visible = False
        sprFile2.Visible = False
        sprFile3.Visible = False
        sprFile4.Visible = True
        sprSaraswatBank.Visible = False
        sprFile4.Width = Screen.PrimaryScreen.WorkingArea.Width - (50)
    End Sub
End Class
