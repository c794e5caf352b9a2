' Builds a bank salary-transfer listing in sprFile3 when optFormat3 is checked, keeping only
' employees whose latest recorded gross salary meets the comparison chosen in cboOperator against
' txtAmount. The handler first loads each employee's salary history for this deductor into an
' in-memory DataSet. It then streams employees from strETransferQuery through a reader and looks
' up each one's gross salary in that DataSet. Each matching employee becomes a credit row, and
' their payable amounts are summed into a closing grand-total row. It shares the connection
' cnTpForms and the StrSql, sqlCmdTPForms and sqlReaderTPForms fields, and it relies on
' AddTransferParameters to supply the query's parameters before the query runs.
Partial Public Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub optFormat3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFormat3.CheckedChanged
        ' Any runtime error jumps to L5, which logs it and resumes at L4 so that the reader is
        ' closed and the command is released before the handler exits.
        On Error GoTo L5
        Dim SqlCmdAdp As New SqlClient.SqlDataAdapter
        Dim strFilter, strSort As String
        Dim objRecDS As New DataSet
        Dim i As Integer
        Dim decGrossSalary As Double
        Dim decTotalPayable As Double
        Dim intEmployeeID As Integer
        ' objRecDS is created just above with no tables, so this block runs on every call and
        ' reloads the salary history each time.
        If objRecDS.Tables.Count = 0 Then
            objRecDS.Clear()
            ' For each employee of this deductor and assessee number, only rows from the latest AY
            ' not after the first four characters of strFinancialYear are kept, compared as
            ' strings. Rows are sorted newest year and month first.
            StrSql = "Select A.* From " & "[Deductor Salray Detail]" & _
                    " A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And A.DeductorId=" & intDeductorId.ToString & _
                    " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "' And EmployeeID=A.EmployeeID)" & _
                    " Order By AY DESC, MonthNo DESC,EmployeeID"

            Dim sqlCmdAdpPayScale As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            sqlCmdAdpPayScale.Fill(objRecDS, "PayScale")
        End If
        ' Only sprFile3 is left visible. The other sheets are hidden, while optFormat1 and
        ' optFormat2 stay visible so the user can switch formats.
        sprFile.Visible = False
        sprFile2.Visible = False
        sprFile4.Visible = False
        sprFile3.Visible = True
        ' Clears the previous listing, so checking the option again starts from an empty sheet
        ' before rows are added.
        sprFile3_Sheet1.ClearRange(0, 0, sprFile3_Sheet1.RowCount, sprFile3_Sheet1.ColumnCount, True)
        sprFile3_Sheet1.RowCount = 0
        ' Sort priority is employee code when that flag is set, even if the serial-number flag is
        ' also set. Next comes serial number, and otherwise first name in descending order.
        StrSql = strETransferQuery
        If blnAlwaysSortEmployeeByCode Then
            StrSql += " Order By D.EmpID"
        ElseIf blnSortEmployeeBySrNo Then
            StrSql += " Order By D.SrNo"
        Else
            StrSql += " Order By D.FirstName DESC"
        End If

        sprFile.Visible = False

        sprEtransferFile.Visible = False
        sprFile2.Visible = False
        optFormat1.Visible = True
        optFormat2.Visible = True

        i = 0
        decTotalPayable = 0

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        AddTransferParameters(sqlCmdTPForms)
        ' A timeout of zero lets the employee query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        If sqlReaderTPForms.HasRows Then
            While sqlReaderTPForms.Read
                ' A NULL EmployeeID becomes Val("") = 0, so the lookup below then searches the
                ' history for EmployeeID 0.
                intEmployeeID = Val(IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")))
                ' Reset for each employee, so an employee with no history row is compared as gross
                ' 0. For example, with "<" and an amount of 1000, such an employee is listed.
                decGrossSalary = 0
                If objRecDS.Tables(0).Select("EmployeeID=" & intEmployeeID.ToString & "").Length > 0 Then
                    ' Prefers a current-AY row whose month is at or before
                    ' intAttendancePaymentMonthIndex, taking the latest such month. For example,
                    ' with index 5 and months 3 and 7 on file, month 3 is used. Otherwise the
                    ' filter looks for rows from an earlier AY.
                    If objRecDS.Tables(0).Select("EmployeeID=" & intEmployeeID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "' And MonthNo<=" & intAttendancePaymentMonthIndex.ToString & "").Length > 0 Then
                        strFilter = "EmployeeID=" & intEmployeeID.ToString & " And AY ='" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "' And MonthNo<=" & intAttendancePaymentMonthIndex.ToString & ""
                        strSort = "MonthNo DESC"
                    Else
                        strFilter = "EmployeeID=" & intEmployeeID.ToString & " And AY<'" & Microsoft.VisualBasic.Left(strFinancialYear, 4) & "'"
                        strSort = "AY DESC,MonthNo DESC"
                    End If
                    decGrossSalary = IIf(IsDBNull(objRecDS.Tables(0).Select(strFilter, strSort)(0).Item("GrossSalary")), 0, objRecDS.Tables(0).Select(strFilter, strSort)(0).Item("GrossSalary"))
                End If
                ' Every case writes the same row and differs only in the comparison. Operator text
                ' that matches no case adds no rows, leaving only a grand total of 0. Val turns
                ' non-numeric amount text into 0.
                Select Case cboOperator.Text
                    Case "<"
                        If decGrossSalary < Val(txtAmount.Text) Then
                            ' Grows the sheet one row at a time so that RowCount is i + 1 after
                            ' each write. At i = 0 the count goes from 0 to 1, and at i = 1 it
                            ' goes from 1 to 2.
                            If i >= sprFile3_Sheet1.RowCount - 1 Then
                                sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
                            End If
                            sprFile3_Sheet1.Cells(i, 0).Text = (i + 1).ToString
                            sprFile3_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                            sprFile3_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                            sprFile3_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))
                            ' Only the last four characters of the BSR code are kept, and shorter
                            ' codes pass through whole.
                            sprFile3_Sheet1.Cells(i, 4).Text = Microsoft.VisualBasic.Right(IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode")), 4)
                            sprFile3_Sheet1.Cells(i, 5).Text = "Cr"
                            sprFile3_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("IFSCCode")), "", sqlReaderTPForms("IFSCCode"))
                            ' A NULL payable shows as 0. The running total is summed from the cell
                            ' text through Val, so it adds up what the sheet displays.
                            sprFile3_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                            decTotalPayable += Val(sprFile3_Sheet1.Cells(i, 7).Text)
                            i += 1
                        End If
                    Case "<="
                        If decGrossSalary <= Val(txtAmount.Text) Then
                            If i >= sprFile3_Sheet1.RowCount - 1 Then
                                sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
                            End If
                            sprFile3_Sheet1.Cells(i, 0).Text = (i + 1).ToString
                            sprFile3_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                            sprFile3_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                            sprFile3_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))
                            sprFile3_Sheet1.Cells(i, 4).Text = Microsoft.VisualBasic.Right(IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode")), 4)
                            sprFile3_Sheet1.Cells(i, 5).Text = "Cr"
                            sprFile3_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("IFSCCode")), "", sqlReaderTPForms("IFSCCode"))
                            sprFile3_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                            decTotalPayable += Val(sprFile3_Sheet1.Cells(i, 7).Text)
                            i += 1
                        End If
                    Case ">"
                        If decGrossSalary > Val(txtAmount.Text) Then
                            If i >= sprFile3_Sheet1.RowCount - 1 Then
                                sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
                            End If
                            sprFile3_Sheet1.Cells(i, 0).Text = (i + 1).ToString
                            sprFile3_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                            sprFile3_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                            sprFile3_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))
                            sprFile3_Sheet1.Cells(i, 4).Text = Microsoft.VisualBasic.Right(IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode")), 4)
                            sprFile3_Sheet1.Cells(i, 5).Text = "Cr"
                            sprFile3_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("IFSCCode")), "", sqlReaderTPForms("IFSCCode"))
                            sprFile3_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                            decTotalPayable += Val(sprFile3_Sheet1.Cells(i, 7).Text)
                            i += 1
                        End If
                    Case ">="
                        If decGrossSalary >= Val(txtAmount.Text) Then
                            If i >= sprFile3_Sheet1.RowCount - 1 Then
                                sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
                            End If
                            sprFile3_Sheet1.Cells(i, 0).Text = (i + 1).ToString
                            sprFile3_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                            sprFile3_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                            sprFile3_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))
                            sprFile3_Sheet1.Cells(i, 4).Text = Microsoft.VisualBasic.Right(IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode")), 4)
                            sprFile3_Sheet1.Cells(i, 5).Text = "Cr"
                            sprFile3_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("IFSCCode")), "", sqlReaderTPForms("IFSCCode"))
                            sprFile3_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                            decTotalPayable += Val(sprFile3_Sheet1.Cells(i, 7).Text)
                            i += 1
                        End If
                    Case "="
                        If decGrossSalary = Val(txtAmount.Text) Then
                            If i >= sprFile3_Sheet1.RowCount - 1 Then
                                sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
                            End If
                            sprFile3_Sheet1.Cells(i, 0).Text = (i + 1).ToString
                            sprFile3_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                            sprFile3_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                            sprFile3_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))
                            sprFile3_Sheet1.Cells(i, 4).Text = Microsoft.VisualBasic.Right(IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode")), 4)
                            sprFile3_Sheet1.Cells(i, 5).Text = "Cr"
                            sprFile3_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("IFSCCode")), "", sqlReaderTPForms("IFSCCode"))
                            sprFile3_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                            decTotalPayable += Val(sprFile3_Sheet1.Cells(i, 7).Text)
                            i += 1
                        End If
                End Select
            End While
        End If
        ' After n listed rows RowCount equals n, so this step adds row n for the total. With two
        ' matches, the total goes in row 2 and the sheet has three rows.
        If i >= sprFile3_Sheet1.RowCount - 1 Then
            sprFile3_Sheet1.RowCount = sprFile3_Sheet1.RowCount + 1
        End If
        sprFile3_Sheet1.Cells(i, 0).Text = "GRAND TOTAL"
        sprFile3_Sheet1.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Spanning seven columns merges columns 0 to 6, so the right-aligned label sits directly
        ' beside the amount in column 7.
        sprFile3_Sheet1.Cells(i, 0).ColumnSpan = 7
        ' Only the total is rounded to two decimals for display. The individual row amounts are
        ' shown as read.
        sprFile3_Sheet1.Cells(i, 7).Text = System.Math.Round(decTotalPayable, 2).ToString
L4:
        ' Releases the shared reader so later commands can use cnTpForms. This point is reached
        ' both after a normal run and after an error.
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        Exit Sub
L5:
        ' Records the error under this handler's name. Resume L4 then clears the error and
        ' continues with the cleanup.
        LogError(Err.Description, "optFormat3_CheckedChanged", True)
        Resume L4
    End Sub

    Private Sub cboOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.SelectedIndexChanged

    End Sub
End Class
