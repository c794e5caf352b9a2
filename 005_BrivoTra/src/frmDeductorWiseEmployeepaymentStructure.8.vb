' Supports a payroll form in viewing an employee's arrears. Clicking the arrears button column in
' the attendance grid first makes the arrears table contain a float column for each pay-head
' column in the arrears grid. It then reloads that month's arrears records, sets a default arrears
' period from the chosen financial year and month, and fills the arrears grid with the clicked
' employee's records before showing the arrears panel. The arrears dataset, SQL command,
' connection and change flag are shared with other members of the form. A month-abbreviation
' lookup, a back button and theme-dependent button hover effects complete the file.
Imports System.Data.SqlClient

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a three-letter month abbreviation to its calendar number, e.g. "SEP" gives 9 and "JAN"
    ''' gives 1. Any text that matches none of the twelve cases, including an empty string, gives 0.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                FindMonth = 4
            Case "MAY"
                FindMonth = 5
            Case "JUN"
                FindMonth = 6
            Case "JUL"
                FindMonth = 7
            Case "AUG"
                FindMonth = 8
            Case "SEP"
                FindMonth = 9
            Case "OCT"
                FindMonth = 10
            Case "NOV"
                FindMonth = 11
            Case "DEC"
                FindMonth = 12
            Case "JAN"
                FindMonth = 1
            Case "FEB"
                FindMonth = 2
            Case "MAR"
                FindMonth = 3
            Case Else
                FindMonth = 0
        End Select
    End Function

    ''' <summary>
    ''' Each click opens a new instance of the employee pay structure form, and this form stays
    ''' open.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim frmEmpStructure As New frmEmployeepayStructure
        frmEmpStructure.Show()
    End Sub

    ''' <summary>
    ''' Hover and leave effects run only when the global theme flag is set; the shared methods on
    ''' the attendance register form change the button's look.
    ''' </summary>
    Private Sub cmdBack_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdBack)
        End If
    End Sub

    Private Sub cmdBack_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdBack)
        End If
    End Sub

    Private Sub cmdClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdClose)
        End If
    End Sub

    Private Sub cmdClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdClose)
        End If
    End Sub

    Private Sub cmdSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdSave)
        End If
    End Sub

    Private Sub cmdSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdSave)
        End If
    End Sub

    Private Sub sprAttaindenceReg_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAttaindenceReg.ButtonClicked
        ' Any runtime error jumps to L1, which logs it and resumes at L0, so the cursor and shared
        ' state are reset on both paths.
        On Error GoTo L1
        Dim intCount As Integer, intcol As Integer
        Dim strAlterSQL As String = ""
        Me.Cursor = Cursors.WaitCursor
        CheckDatabaseConnection()
        ' Only clicks in the arrears button column do any work; other columns go straight to the
        ' cleanup at L0.
        If e.Column = intAttArearsColumn Then
            ' The check list is filled only while it is still empty, so later clicks do not add
            ' the same labels again.
            Dim blnChecked As Boolean = IIf(chkAllList.Items.Count = 0, True, False)
            ' Columns 0 to 2 hold days, month and year, and the last two hold PF and ESIC. Only
            ' columns 3 to ColumnCount-3 are pay-head columns whose labels double as database
            ' column names.
            For intCount = 3 To sprArrears_Sheet1.ColumnCount - 3
                With dsArrears.Tables(0).Columns
                    ' Each label that is not yet a column of the loaded arrears table becomes a
                    ' nullable float column definition. Closing brackets are doubled so the name
                    ' stays inside its bracketed identifier, e.g. "Bonus]X" becomes "[Bonus]]X]
                    ' [float] Null".
                    If .Contains("" & sprArrears_Sheet1.Columns(intCount).Label & "") = False Then
                        If strAlterSQL = "" Then
                            strAlterSQL = "[" & sprArrears_Sheet1.Columns(intCount).Label.Trim.Replace("]", "]]") & "] [float] Null"
                        Else
                            strAlterSQL = strAlterSQL & ",[" & sprArrears_Sheet1.Columns(intCount).Label.Trim.Replace("]", "]]") & "] [float] Null"
                        End If
                    End If
                    If blnChecked = True Then
                        chkAllList.Items.Add(sprArrears_Sheet1.Columns(intCount).Label, True)
                    End If
                End With
            Next
            '******** Alter Column in to EmployeeArrears Table
            If strAlterSQL <> "" Then
                ' All missing columns are added in one ALTER TABLE statement, and a timeout of 0
                ' lets it run without a time limit.
                strAlterSQL = "Alter Table [Employee Arrears Details] Add " & strAlterSQL
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(strAlterSQL, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                ' After the schema change the records are reloaded so the dataset carries the new
                ' columns, which the cell loop below reads by label. The query filters on the
                ' deductor, on the paid year taken from the first four characters of the financial
                ' year (e.g. "2023-2024" gives "2023") and on the upper-cased month.
                adArrears = Nothing
                dsArrears.Clear()
                StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ArrearPaidFY=@ArrearPaidFY And Upper(ArrearPaidMonth)=@ArrearPaidMonth Order By EmployeeID,ArrearFY"
                CheckDatabaseConnection()
                adArrears = New SqlDataAdapter(StrSql, cnTpForms)
                adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidFY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidMonth", UCase(cboMonth.Text))
                adArrears.Fill(dsArrears, "ArrearsDetails")
            End If

            txtArrearsReceivedForMonths.ReadOnly = True
            txtArrearsReceivedForMonths.BackColor = Color.White

            ' Sets the default arrears period before any employee data is read. At month index 0,
            ' or with no month selected, the period spans the whole previous year, e.g.
            ' "2023-2024" gives "2022-2023" from the first to the last month entry. Otherwise it
            ' runs within the current year up to the entry before the selected month, e.g. index 3
            ' ends at index 2.
            If cboMonth.SelectedIndex <= 0 Then
                mskArrearsReceivedFY.Text = (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                cboArrearsReceivedFrom.SelectedIndex = 0
                cboArrearsTo.SelectedIndex = cboArrearsTo.Items.Count - 1
                mskArrearsToFY.Text = mskArrearsReceivedFY.Text
            Else
                mskArrearsReceivedFY.Text = cboFinancialYear.Text
                cboArrearsReceivedFrom.SelectedIndex = 0
                mskArrearsToFY.Text = cboFinancialYear.Text
                cboArrearsTo.SelectedIndex = cboMonth.SelectedIndex - 1
            End If
            ' The grid is emptied first so that rows from a previously shown employee do not
            ' remain.
            sprArrears_Sheet1.RowCount = 0
            intCount = 0

            ' The employee ID comes from column 0 of the clicked row, and a blank ID leaves the
            ' grid empty. The ID is placed unquoted in the Select filter, so it is compared as a
            ' number.
            If Microsoft.VisualBasic.Trim(sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text) <> "" Then
                If dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "").Length > 0 Then
                    For intCount = 0 To dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC").Length - 1
                        ' The grid grows one row per record, so inside the loop RowCount is always
                        ' intCount + 1 and the current row exists before its cells are written.
                        If intCount >= sprArrears_Sheet1.RowCount - 1 Then
                            sprArrears_Sheet1.RowCount = sprArrears_Sheet1.RowCount + 1
                        End If
                        ' The header period fields and month count are overwritten for every
                        ' record. After the loop they show the last record in ArrearFY descending
                        ' order, which is the one with the smallest ArrearFY. Null values become
                        ' "" for text and 0 for numbers.
                        cboArrearsReceivedFrom.Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsFromMonth")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsFromMonth"))
                        mskArrearsReceivedFY.Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsFromFY")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsFromFY"))

                        cboArrearsTo.Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsToMonth")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsToMonth"))
                        mskArrearsToFY.Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsToFY")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsToFY"))
                        txtArrearsReceivedForMonths.Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("TotalArrearsMonth")) = True, 0, dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("TotalArrearsMonth"))
                        sprArrears_Sheet1.Cells(intCount, 0).Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsForDays")) = True, 0, dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearsForDays"))
                        sprArrears_Sheet1.Cells(intCount, 1).Text = Microsoft.VisualBasic.Trim(IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearMonth")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearMonth")))
                        sprArrears_Sheet1.Cells(intCount, 2).Text = Microsoft.VisualBasic.Trim(IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearFY")) = True, "", dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearFY")))
                        sprArrears_Sheet1.Cells(intCount, sprArrears_Sheet1.ColumnCount - 2).Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearPF")) = True, 0, dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearPF"))
                        sprArrears_Sheet1.Cells(intCount, sprArrears_Sheet1.ColumnCount - 1).Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearESIC")) = True, 0, dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)("ArrearESIC"))
                        ' Each pay-head cell reads the dataset column whose name equals the grid
                        ' column's label. This is why the missing columns are added to the table
                        ' above.
                        For intcol = 3 To sprArrears_Sheet1.ColumnCount - 3
                            sprArrears_Sheet1.Cells(intCount, intcol).Text = IIf(IsDBNull(dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)(sprArrears_Sheet1.Columns(intcol).Label)) = True, 0, dsArrears.Tables(0).Select("EmployeeID=" & sprAttaindenceReg_Sheet1.Cells(e.Row, 0).Text.ToString & "", "ArrearFY DESC")(intCount)(sprArrears_Sheet1.Columns(intcol).Label))
                        Next
                        ' Rows are locked when column 5 of the attendance grid's active row is
                        ' locked, so a locked employee's arrears cannot be edited.
                        If sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 5).Locked = True Then
                            sprArrears_Sheet1.Rows(intCount).Locked = True
                        End If
                    Next
                End If
            End If
            ' After the For loop, intCount is one past the last index, which equals the record
            ' count. With two records it ends at 2, so RowCount becomes 2; with no records it
            ' stays 0.
            sprArrears_Sheet1.RowCount = intCount
            ' The panel title takes the employee text from column 1 of the attendance grid's
            ' active row.
            grpArreares.Text = "Arrears Details for " & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 1).Text
            grpArreares.Visible = True
            pnlautoCalculateArrears.Visible = False
            cboArrearsReceivedFrom.Focus()
            grpArreares.BringToFront()
        End If
' Reached both on normal completion and through Resume after an error. It releases the shared SQL
' text and command and marks the arrears as unchanged, since the displayed data was just loaded.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        blnArrearsChanged = False
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ' Logs the error text with a location label, then resumes at L0 so the cleanup still runs.
        LogError(Err.Description, "frmDeductorWiseEmployeePaystructure - sprAttaindenceReg_ButtonClicked", True)
        Resume L0
    End Sub

End Class
