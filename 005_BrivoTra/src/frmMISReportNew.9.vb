' Builds and fills the report grid on this form. Two routines lay out the shared Spread sheet
' sprReport_Sheet1: one for an 18-column client listing and one for an 11-column transaction
' listing, each setting column count, header captions and widths. FilterOtherClients then picks a
' query from ChildTag and reads client records into the sheet. As records arrive it grows the
' sheet row by row and inserts bold spanning header rows wherever the group value changes, then
' hands the sheet to CustomizeReportStructure. The fill writes column indexes up to 14, so the
' sheet needs at least 15 columns from an earlier layout. StrSql, sqlCmdTPForms and
' sqlReaderTPForms are form-level fields that the fill sets and clears again on exit.
Imports FarPoint.Win.Spread

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the sheet as an 18-column read-only listing with one header row and 30 empty data
    ''' rows. Captions and widths are fixed by column index, so code that writes cells by index must
    ''' follow the same order.
    ''' </summary>
    Private Sub DesignDeducteeReport()
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1

        ' One text cell type object is assigned to every column below, so a later change to its
        ' Multiline or WordWrap affects all 18 columns at once.
        Dim txtCell As New FarPoint.Win.Spread.CellType.TextCellType
        txtCell.Multiline = True
        txtCell.WordWrap = True

        ' Dropping both counts to zero first removes columns and rows left from a previous layout
        ' before the fresh 18 columns and 30 rows are created.
        Me.sprReport_Sheet1.ColumnCount = 0
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.ColumnCount = 18
        Me.sprReport_Sheet1.RowCount = 30
        Me.sprReport_Sheet1.ColumnHeader.RowCount = 1
        Me.sprReport_Sheet1.ColumnHeader.Visible = True
        Me.sprReport_Sheet1.RowHeader.Visible = False

        ' Each column gets its caption twice, as the header cell value and as the column Label,
        ' with the same text in both.
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprReport_Sheet1.Columns.Get(0).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprReport_Sheet1.Columns.Get(0).Width = 179

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PAN"
        Me.sprReport_Sheet1.Columns.Get(1).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(1).Label = "PAN"
        Me.sprReport_Sheet1.Columns.Get(1).Width = 100

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Status"
        ' Auto-filter is turned on only for columns 2, 4, 5 and 6.
        Me.sprReport_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprReport_Sheet1.Columns.Get(2).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(2).Label = "Status"
        Me.sprReport_Sheet1.Columns.Get(2).Width = 109

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Contact Person"
        Me.sprReport_Sheet1.Columns.Get(3).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(3).Label = "Contact Person"
        Me.sprReport_Sheet1.Columns.Get(3).Width = 145

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Res. Status"
        Me.sprReport_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprReport_Sheet1.Columns.Get(4).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(4).Label = "Res. Status"
        Me.sprReport_Sheet1.Columns.Get(4).Width = 85

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Group"
        Me.sprReport_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprReport_Sheet1.Columns.Get(5).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(5).Label = "Group"
        Me.sprReport_Sheet1.Columns.Get(5).Width = 95

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Ward"
        Me.sprReport_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprReport_Sheet1.Columns.Get(6).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(6).Label = "Ward"
        Me.sprReport_Sheet1.Columns.Get(6).Width = 83

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Phone No."
        Me.sprReport_Sheet1.Columns.Get(7).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(7).Label = "Phone No."
        Me.sprReport_Sheet1.Columns.Get(7).Width = 96

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Cell No."
        Me.sprReport_Sheet1.Columns.Get(8).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(8).Label = "Cell No."
        Me.sprReport_Sheet1.Columns.Get(8).Width = 89

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Address1"
        Me.sprReport_Sheet1.Columns.Get(9).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(9).Label = "Address1"
        Me.sprReport_Sheet1.Columns.Get(9).Width = 69

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Address2"
        Me.sprReport_Sheet1.Columns.Get(10).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(10).Label = "Address2"
        Me.sprReport_Sheet1.Columns.Get(10).Width = 79

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Address3 "
        Me.sprReport_Sheet1.Columns.Get(11).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(11).Label = "Address3 "
        Me.sprReport_Sheet1.Columns.Get(11).Width = 83

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Address4"
        Me.sprReport_Sheet1.Columns.Get(12).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(12).Label = "Address4"
        Me.sprReport_Sheet1.Columns.Get(12).Width = 97

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "City"
        Me.sprReport_Sheet1.Columns.Get(13).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(13).Label = "City"
        Me.sprReport_Sheet1.Columns.Get(13).Width = 87

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "District"
        Me.sprReport_Sheet1.Columns.Get(14).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(14).Label = "District"
        Me.sprReport_Sheet1.Columns.Get(14).Width = 84

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "State"
        Me.sprReport_Sheet1.Columns.Get(15).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(15).Label = "State"
        Me.sprReport_Sheet1.Columns.Get(15).Width = 95

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "PIN Code"
        Me.sprReport_Sheet1.Columns.Get(16).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(16).Label = "PIN Code"
        Me.sprReport_Sheet1.Columns.Get(16).Width = 89

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Work Status"
        Me.sprReport_Sheet1.Columns.Get(17).CellType = txtCell
        Me.sprReport_Sheet1.Columns.Get(17).Label = "Work Status"
        Me.sprReport_Sheet1.Columns.Get(17).Width = 112

        Me.sprReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 38

        ' Read-only mode stops users from editing cells of the finished report.
        Me.sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
    End Sub

    ''' <summary>
    ''' Lays out an 11-column transaction listing the same way but without the shared text cell
    ''' type, so these columns keep the sheet's default cell type. Columns 9 and 10 are hidden, so
    ''' values can be kept per row there without being shown.
    ''' </summary>
    Private Sub DesignTransactionDeailReport()
        Me.sprReport_Sheet1.ColumnHeader.Visible = True
        Me.sprReport_Sheet1.RowHeader.Visible = False
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReport_Sheet1.ColumnCount = 0
        Me.sprReport_Sheet1.ColumnCount = 11
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 30
        Me.sprReport_Sheet1.ColumnHeader.RowCount = 1

        ' The thin-line border goes on data cell (0,0) only, not on the header or any other cell.
        Dim bdr2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine))
        Me.sprReport_Sheet1.Cells.Get(0, 0).Border = bdr2
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Party Name"
        Me.sprReport_Sheet1.Columns.Get(0).Label = "Party Name"
        Me.sprReport_Sheet1.Columns.Get(0).Width = 173

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Payment Date"
        Me.sprReport_Sheet1.Columns.Get(1).Label = "Payment Date"
        Me.sprReport_Sheet1.Columns.Get(1).Width = 97

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Deduction Date"
        Me.sprReport_Sheet1.Columns.Get(2).Label = "Deduction Date"
        Me.sprReport_Sheet1.Columns.Get(2).Width = 103

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.sprReport_Sheet1.Columns.Get(3).Label = "Amount"
        Me.sprReport_Sheet1.Columns.Get(3).Width = 96

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Rate"
        Me.sprReport_Sheet1.Columns.Get(4).Label = "Rate"
        Me.sprReport_Sheet1.Columns.Get(4).Width = 83

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "TDS"
        Me.sprReport_Sheet1.Columns.Get(5).Label = "TDS"
        Me.sprReport_Sheet1.Columns.Get(5).Width = 79

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Surchage"
        Me.sprReport_Sheet1.Columns.Get(6).Label = "Surchage"
        Me.sprReport_Sheet1.Columns.Get(6).Width = 95

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "E.C."
        Me.sprReport_Sheet1.Columns.Get(7).Label = "E.C."
        Me.sprReport_Sheet1.Columns.Get(7).Width = 83

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total TDS"
        Me.sprReport_Sheet1.Columns.Get(8).Label = "Total TDS"
        Me.sprReport_Sheet1.Columns.Get(8).Width = 96

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "id"
        Me.sprReport_Sheet1.Columns.Get(9).Label = "id"
        ' Column 9 stays in the sheet but hidden; its width of 92 matters only if it is shown
        ' again.
        Me.sprReport_Sheet1.Columns.Get(9).Visible = False
        Me.sprReport_Sheet1.Columns.Get(9).Width = 92

        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "F.Y."
        Me.sprReport_Sheet1.Columns.Get(10).Label = "F.Y."
        ' Column 10 is hidden and keeps its default width.
        Me.sprReport_Sheet1.Columns.Get(10).Visible = False
        Me.sprReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 23
    End Sub


    ''' <summary>
    ''' Fills the sheet with client rows selected by ChildTag: 0 and 1 list clients grouped by
    ''' GroupName or Ward with header rows, 2 lists clients with a filed return for the chosen F.Y.,
    ''' 3 those without one. Any runtime error jumps to PROC_ERR, is logged, and ends in the same
    ''' cleanup as a normal exit.
    ''' </summary>
    Private Sub FilterOtherClients()
        On Error GoTo PROC_ERR
        ' intNCount is the next sheet row to write; it advances once per record and once per group
        ' header.
        Dim intNCount As Integer
        ' strCurrent holds the previous record's group value. It starts as Nothing, which VB
        ' string comparison treats as empty, so the first record with a non-empty group value
        ' always opens a header.
        Dim strCurrent As String, strLast As String
        ' intGroupChk picks the group source: 0 reads GroupName, 5 reads Ward. 6 fills the return
        ' columns 13 and 14, and 3 does neither.
        Dim intGroupChk As Integer
        Dim blnChk As Boolean
        Dim strFY As String = Nothing

        Dim bdr22 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine))

        Cursor = Cursors.WaitCursor
        ' Resetting to zero then 30 clears rows from a previous run while keeping the current
        ' column layout.
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 30
        ' Columns 13 and 14 are hidden by default and shown only in mode 2; each Tag is set to a
        ' text matching the visibility.
        Me.sprReport_Sheet1.Columns(13).Visible = False
        sprReport_Sheet1.Columns(13).Tag = "Invisible"
        Me.sprReport_Sheet1.Columns(14).Visible = False
        sprReport_Sheet1.Columns(14).Tag = "Invisible"

        ' CInt on ChildTag raises an error for a non-numeric tag, which PROC_ERR catches.
        Select Case CInt(ChildTag)
            Case 0
                'Group Wise Clients
                StrSql = "Select * From [Other Client Details] Where DeductorID=" & intDeductorId.ToString & " "
                ReportHeaderPanelSetting("Group wise Client List")
                ' Excluding NULL GroupName keeps the later CStr of the group value from meeting
                ' DBNull. Ordering by GroupName keeps each group contiguous, so one header per
                ' group is enough.
                StrSql = StrSql & " And GroupName Is Not Null Order By GroupName,FirstName"
                blnChk = True
                intGroupChk = 0
            Case 1
                'Ward Wise Client list
                StrSql = "Select * From [Other Client Details] Where DeductorID=" & intDeductorId.ToString & " "
                ReportHeaderPanelSetting("Ward wise List of Clients")
                ' Same rule as the group case: NULL Ward rows are excluded and ordering by Ward
                ' keeps each ward's rows together.
                StrSql = StrSql & " And Ward Is Not Null Order By Ward,FirstName"
                blnChk = True
                intGroupChk = 5
            Case 2
                ' List of Clients whose Annual Return is Filled
                Me.sprReport_Sheet1.Columns(13).Visible = True
                sprReport_Sheet1.Columns(13).Tag = "Visible"
                Me.sprReport_Sheet1.Columns(14).Visible = True
                sprReport_Sheet1.Columns(14).Tag = "Visible"
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
                ReportHeaderPanelSetting("List of Client whose return is filed in F.Y. - " & strFinancialYear)
                ' Only the first four characters of the selected financial year text are sent as
                ' @FY.
                strFY = Strings.Left(strFinancialYear, 4)
                ' A client counts as filed when a status row for this assessee number and year has
                ' a ReturnDate that is neither NULL nor a single space. Both tables' columns are
                ' selected so the revised-return fields can be read per row.
                StrSql = "Select A.*,B.* From [Other Client Details] A,[Other Client Return Status Info] B Where  B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And B.FY=@FY" & _
                    " And B.ReturnDate Is Not Null And B.ReturnDate <> ' ' And A.OtherID=B.OtherID And A.DeductorID=" & intDeductorId.ToString
                StrSql = StrSql & " ORDER BY A.FirstName"
                blnChk = False
                intGroupChk = 6
            Case 3
                'List Of Client whose Annual Return is not Filled
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
                ReportHeaderPanelSetting("List of Client whose return is not filed in F.Y. - " & strFinancialYear)

                strFY = Strings.Left(strFinancialYear, 4)
                StrSql = "Select * From [Other Client Details] Where DeductorID=" & intDeductorId.ToString & " "
                ' The subquery uses the same filed test as mode 2, so for a given year modes 2 and
                ' 3 divide this deductor's clients into two sets.
                StrSql = StrSql & " And OtherID Not In (Select OtherID From [Other Client Return Status Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FY=@FY And ReturnDate Is Not Null And ReturnDate <> ' ') Order By FirstName "
                blnChk = False
                intGroupChk = 3
            Case Else
                ' An unknown tag leaves no query; the sheet stays empty, but
                ' CustomizeReportStructure still runs.
                StrSql = Nothing
        End Select

        ' Comparing a string with Nothing treats Nothing and an empty string alike, so either one
        ' skips the query.
        If StrSql <> Nothing Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The parameter is added only in modes 2 and 3, the only ones whose SQL contains @FY.
            If strFY IsNot Nothing Then sqlCmdTPForms.Parameters.AddWithValue("@FY", strFY)
            ' A timeout of 0 lets the query run with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

            If sqlReaderTPForms.HasRows = True Then
                intNCount = 0
                While sqlReaderTPForms.Read()
                    ' Keeps one spare row below the write position: once intNCount reaches
                    ' RowCount - 1, a row is added. With 30 rows, intNCount 29 grows the sheet to
                    ' 31 before row 29 is written.
                    If intNCount >= Me.sprReport_Sheet1.RowCount - 1 Then Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1

                    ' In modes 2 and 3 no case matches, so strLast stays Nothing; blnChk is False
                    ' there, so no headers appear.
                    Select Case intGroupChk
                        Case 0
                            strLast = CStr(sqlReaderTPForms("GroupName"))
                        Case 5
                            strLast = CStr(sqlReaderTPForms("Ward"))
                    End Select

                    'Group Header Entry
                    If strCurrent <> strLast And blnChk Then
                        ' A header takes its own row, spanning all but the last column. Records
                        ' with groups A, A, B produce: header A, record, record, header B, record.
                        Me.sprReport_Sheet1.Cells(intNCount, 0).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                        Me.sprReport_Sheet1.Cells(intNCount, 0).Text = strLast
                        Me.sprReport_Sheet1.Cells(intNCount, 0).Border = bdr22

                        Me.sprReport_Sheet1.Cells(intNCount, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        Me.sprReport_Sheet1.Cells(intNCount, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        Me.sprReport_Sheet1.Cells(intNCount, 0).VerticalAlignment = CellVerticalAlignment.Center
                        intNCount = intNCount + 1
                    End If

                    ' strCurrent is updated after the header check, so the next record is compared
                    ' against this one's group.
                    Select Case intGroupChk
                        Case 0
                            strCurrent = CStr(sqlReaderTPForms("GroupName"))
                        Case 5
                            strCurrent = CStr(sqlReaderTPForms("Ward"))
                    End Select

                    ' Checked again because a header row may have used the spare row.
                    If intNCount >= Me.sprReport_Sheet1.RowCount - 1 Then Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1

                    ' Name parts are joined with single spaces and missing parts become empty, so
                    ' a record with only a FirstName ends with two trailing spaces.
                    strName = CStr(IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName")))
                    strName = CStr(strName + " " + IIf(IsDBNull(sqlReaderTPForms("MiddleName")), "", sqlReaderTPForms("MiddleName")))
                    strName = CStr(strName + " " + IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName")))

                    ' Columns 0 to 12 receive, in order: name, PAN, Status, OfficeName, DOB,
                    ' Address1 to Address4, City, District, State, PINCode.
                    Me.sprReport_Sheet1.Cells(intNCount, 0).Text = strName
                    Me.sprReport_Sheet1.Cells(intNCount, 1).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN")))
                    Me.sprReport_Sheet1.Cells(intNCount, 2).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("Status")), "", sqlReaderTPForms("Status")))
                    Me.sprReport_Sheet1.Cells(intNCount, 3).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("OfficeName")), "", sqlReaderTPForms("OfficeName")))
                    Me.sprReport_Sheet1.Cells(intNCount, 4).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("DOB")), "", sqlReaderTPForms("DOB")))
                    Me.sprReport_Sheet1.Cells(intNCount, 5).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1")))
                    Me.sprReport_Sheet1.Cells(intNCount, 6).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2")))
                    Me.sprReport_Sheet1.Cells(intNCount, 7).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("Address3")), "", sqlReaderTPForms("Address3")))
                    Me.sprReport_Sheet1.Cells(intNCount, 8).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("Address4")), "", sqlReaderTPForms("Address4")))
                    Me.sprReport_Sheet1.Cells(intNCount, 9).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City")))
                    Me.sprReport_Sheet1.Cells(intNCount, 10).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("District")), "", sqlReaderTPForms("District")))
                    Me.sprReport_Sheet1.Cells(intNCount, 11).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State")))
                    Me.sprReport_Sheet1.Cells(intNCount, 12).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("PINCode")), "", sqlReaderTPForms("PINCode")))

                    If intGroupChk = 6 Then
                        ' When RevisedReturnCheck is 1, the revised date and acknowledgement
                        ' number fill columns 13 and 14. NULL or any other value falls back to the
                        ' original ReturnDate and ACKNo.
                        If IIf(IsDBNull(sqlReaderTPForms("RevisedReturnCheck")), 0, sqlReaderTPForms("RevisedReturnCheck")) = 1 Then
                            Me.sprReport_Sheet1.Cells(intNCount, 13).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("RevisedReturnDate")), "", sqlReaderTPForms("RevisedReturnDate")))
                            Me.sprReport_Sheet1.Cells(intNCount, 14).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("RevisedAckNo")), "", sqlReaderTPForms("RevisedAckNo")))
                        Else
                            Me.sprReport_Sheet1.Cells(intNCount, 13).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("ReturnDate")), "", sqlReaderTPForms("ReturnDate")))
                            Me.sprReport_Sheet1.Cells(intNCount, 14).Text = CStr(IIf(IsDBNull(sqlReaderTPForms("ACKNo")), "", sqlReaderTPForms("ACKNo")))
                        End If
                    End If

                    intNCount = intNCount + 1
                    ' Ensures a spare row again before the next record or header is written.
                    If intNCount >= Me.sprReport_Sheet1.RowCount - 1 Then Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                End While
            End If
        End If
        ' Runs after every completed fill, including when the query returned no rows; an error
        ' skips it.
        Call CustomizeReportStructure()

' Shared exit for both paths: clears the SQL text and command fields, closes the reader if one
' exists and restores the cursor.
PROC_EXIT:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Cursor = Cursors.Default
        Exit Sub
PROC_ERR:
        LogError(Err.Description, "frmMISReport - FilterOtherClients", True)
        ' Resume PROC_EXIT clears the error and reaches cleanup, so the reader is closed even when
        ' reading fails partway through.
        Resume PROC_EXIT

    End Sub

End Class
