' Builds challan reports for one deductor in a FarPoint Spread grid, then previews or prints them.
' Load sets up the shared cell types and picks the current quarter. The quarter and financial-year
' combos keep the From and To date labels in step with each other. Picking a report type rebuilds
' the grid. Both report builders run in two stages on the shared connection: first they collect
' distinct challan IDs from the salary, non-salary or TCS transaction table, then they read the
' matching Challan rows and lay them out. The command and reader fields are reused at every stage,
' so each reader is closed before the next query runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Imports FarPoint.Win.Spread.Model
Imports FarPoint.CalcEngine
Imports System.Math
Imports System.Drawing

''' <summary>
''' The form keeps its state in its controls: the FY combo, quarter combo, date labels and
''' cboReportOption feed every query, and sprTDSReport_Sheet1 holds all of the output.
''' </summary>
Public Class frmTDSReport
    ''' <summary>
    ''' A single numeric cell type shared by every amount and rate column in both reports. Its
    ''' range, separator and orientation are set once in Load, and they apply to every column that
    ''' is given this instance.
    ''' </summary>
    Public NumSprCelltype As New FarPoint.Win.Spread.CellType.NumberCellType
    ''' <summary>
    ''' A single text cell type shared by the identifying columns of both reports. Load limits it to
    ''' 500 characters and turns word wrap on, so long names wrap inside the cell rather than being
    ''' cut off.
    ''' </summary>
    Public TextSprCelltype As New FarPoint.Win.Spread.CellType.TextCellType
    ''' <summary>
    ''' Column header font, 9.75 regular. Both builders assign it to header row 0.
    ''' </summary>
    Public myheaderfont As New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
    Public mycellfont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
    ''' <summary>
    ''' Small bold font. The details report uses it for the right-aligned labels of its two total
    ''' rows.
    ''' </summary>
    Public mycellfontbold As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
    ''' <summary>
    ''' Large bold font. The details report uses it for section and challan lines and for the
    ''' amounts in its total rows.
    ''' </summary>
    Public myboldfont As New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
    ''' <summary>
    ''' Black border that the details report puts on challan lines and total rows. The summary total
    ''' row builds its own local border of the same name.
    ''' </summary>
    Public LineBorder1 As New FarPoint.Win.LineBorder(Color.Black)
    ''' <summary>
    ''' Command reused for every query in this form. Each query assigns a new command here,
    ''' replacing the previous one.
    ''' </summary>
    Dim sqlCmdTPForms As SqlClient.SqlCommand
    ''' <summary>
    ''' Reader for the current query. Every builder closes it before assigning the next one, because
    ''' all queries share the connection cnTpForms.
    ''' </summary>
    Dim sqlReaderTPForms As SqlClient.SqlDataReader

    ''' <summary>
    ''' Applies the optional theme, configures the cell types, and sets the period controls so that
    ''' the date labels show the quarter containing today.
    ''' </summary>
    Private Sub frmTDSReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With the colour theme on, the group box and the three buttons copy their background
            ' images from controls on frmAttaindenceRegForm.
            If blnApplyColorTheme = True Then
                Me.GroupBox1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.cmdPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Me.cmdPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' Numeric cells accept values from -99999999999 up to 999999999999 and show comma
            ' group separators, for example 1234567 displays as 1,234,567.
            NumSprCelltype.MaximumValue = 999999999999.0
            NumSprCelltype.MinimumValue = -99999999999.0
            NumSprCelltype.TextOrientation = FarPoint.Win.TextOrientation.TextHorizontal
            NumSprCelltype.Separator = ","
            NumSprCelltype.ShowSeparator = True

            ' Text cells hold up to 500 characters and wrap, so names and challan lines can take
            ' several lines within a row.
            TextSprCelltype.MaxLength = 500
            TextSprCelltype.TextOrientation = FarPoint.Win.TextOrientation.TextHorizontal
            TextSprCelltype.WordWrap = True

            ' Both labels start as today's date. This text is shown only if the combo events below
            ' do not replace it.
            Me.lblDateFrom.Text = Format(Date.Now, "dd-MMM-yyyy")
            Me.lblDateTo.Text = Format(Date.Now, "dd-MMM-yyyy")
            ' Setting the FY index raises the shared SelectedIndexChanged handler, which fills the
            ' labels for whichever quarter is already selected. The GetQuarterOfDate call then
            ' selects the current month's quarter and raises the handler again, so the labels end
            ' on that quarter of the first FY. If the quarter index was already correct, the first
            ' pass has already set the right dates.
            cboFY.SelectedIndex = 0
            Dim intMonth As Integer = Now.Month
            GetQuarterOfDate(intMonth)
        Catch ex As Exception
            ' Every handler in this form reports an exception in a message box and carries on; the
            ' form stays open with whatever the grid and labels held at that point.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Maps a calendar month to the index of a quarter list that starts in April: months 4–6 give
    ''' 0, 7–9 give 1, 10–12 give 2 and 1–3 give 3. For example, February (2) selects index 3. A
    ''' month outside 1–12 matches no case and leaves the selection unchanged. The work happens
    ''' through the selection change and the event it raises.
    ''' </summary>
    Function GetQuarterOfDate(ByVal month As Integer) As Integer
        Try
            Select Case month
                Case 4 To 6
                    Me.cboQuarter.SelectedIndex = 0
                Case 7 To 9
                    Me.cboQuarter.SelectedIndex = 1
                Case 10 To 12
                    Me.cboQuarter.SelectedIndex = 2
                Case 1 To 3
                    Me.cboQuarter.SelectedIndex = 3
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Handles both the quarter combo and the FY combo, so a change to either one recomputes the
    ''' period labels.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged, cboFY.SelectedIndexChanged
        Try
            ' With no FY selected, there is no year to build dates from, so both labels fall back
            ' to today's date.
            If Me.cboFY.SelectedIndex > -1 Then
                ' A quarter index of -1 matches no case in QuaterChange, which leaves the labels
                ' as they were.
                QuaterChange(cboQuarter.SelectedIndex)
            Else
                Me.lblDateFrom.Text = Format(Date.Now, "dd-MMM-yyyy")
                Me.lblDateTo.Text = Format(Date.Now, "dd-MMM-yyyy")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the FY text and a quarter index into first and last dates for the quarter. The first
    ''' four characters of the FY text supply the year for the April–December quarters, and the last
    ''' four supply the year for January–March. For FY text "2023-2024", index 0 gives 01/04/2023 to
    ''' 30/06/2023 and index 3 gives 01/01/2024 to 31/03/2024.
    ''' </summary>
    Sub QuaterChange(ByVal index As Integer)
        Try
            Dim _TheYear1 As String
            Dim _TheYear2 As String

            ' If the ends of the FY text are not four-digit years, ParseExact throws. The message
            ' box then shows, and the labels keep their previous dates.
            _TheYear1 = Microsoft.VisualBasic.Left(cboFY.Text, 4)
            _TheYear2 = Microsoft.VisualBasic.Right(cboFY.Text, 4)

            Select Case index
                Case 0
                    ' Dates are parsed with a fixed dd/MM/yyyy pattern under UK_Culture, so the
                    ' day always comes first whatever the machine's settings. The parsed Date is
                    ' turned into label text, which the queries later read back with DateValue.
                    Me.lblDateFrom.Text = DateTime.ParseExact("01/04/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                    Me.lblDateTo.Text = DateTime.ParseExact("30/06/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                Case 1
                    Me.lblDateFrom.Text = DateTime.ParseExact("01/07/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                    Me.lblDateTo.Text = DateTime.ParseExact("30/09/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                Case 2
                    Me.lblDateFrom.Text = DateTime.ParseExact("01/10/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                    Me.lblDateTo.Text = DateTime.ParseExact("31/12/" & _TheYear1, "dd/MM/yyyy", UK_Culture)
                Case 3
                    ' Only the January–March quarter uses the second year, because it falls in the
                    ' calendar year after the FY starts.
                    Me.lblDateFrom.Text = DateTime.ParseExact("01/01/" & _TheYear2, "dd/MM/yyyy", UK_Culture)
                    Me.lblDateTo.Text = DateTime.ParseExact("31/03/" & _TheYear2, "dd/MM/yyyy", UK_Culture)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid when a report type is chosen. Only the challan summary and challan details
    ''' types build anything. The other listed types and any unknown text leave the grid unchanged.
    ''' Within this form, only this handler calls the two builders, so a change to the option,
    ''' quarter or year shows only after a report type is chosen again.
    ''' </summary>
    Private Sub cboReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReportType.SelectedIndexChanged
        Try
            Select Case cboReportType.Text
                Case "Challan Summary Report"
                    ShowChallanSummaryReport()
                Case "Challan Details Report"
                    ShowChallanDetailsReport2()
                Case "TDS Summary (Party wise)"
                Case "Annual Salary Details"
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every challan of the selected period with one row per challan, grouped by section,
    ''' followed by a bold total row after each section. Stage one collects the IDs of challans that
    ''' transactions point to (ChallanFlag 2). Stage two reads those Challan rows sorted by
    ''' SectionCode and keeps five running totals, which are reset at each change of section.
    ''' </summary>
    Sub ShowChallanSummaryReport()
        Try
            ' Comma-separated challan IDs from stage one. This list is placed straight into the IN
            ' clause of the stage-two query.
            Dim strChallanID As String = ""
            ' Running sums for the current section, written out by
            ' SetTotalRowForChallanSummaryReportSectionWise.
            Dim dblTotalIncomeTax As Double = 0
            Dim dblTotalSurcharge As Double = 0
            Dim dblTotalEduCess As Double = 0
            Dim dblTotalOther As Double = 0
            Dim dblTotalTDS As Double = 0

            ' The report option picks the transaction table that supplies challan IDs. "TDS
            ' (Non-Resident)" collects none, so the method exits at the empty-list check.
            Select Case cboReportOption.Text
                Case "Salary TDS"
                    ' Salary rows are filtered by the quarter combo's text and the FY's first four
                    ' characters. The deductor number is concatenated into the SQL text, while the
                    ' quarter and year go in as parameters.
                    StrSql = "Select Distinct [ChallanID]  From [Employee Quarterly TDS Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And Quarter = @Quarter and  FinancialYear = @FinancialYear"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                    ' For FY text "2023-2024", the parameter is "2023".
                    sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        ' The first ID starts the list and each later ID is appended after a
                        ' comma; IDs 12, 15 and 20 give "12,15,20". A NULL ID adds "" when it
                        ' comes first and " " when it comes later.
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, "", sqlReaderTPForms.Item("ChallanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, " ", sqlReaderTPForms.Item("ChallanID").ToString)
                            End If
                        Loop
                    End If
                    ' The reader is closed before the Challan query, because both use the same
                    ' connection.
                    sqlReaderTPForms.Close()
                Case "Non-Salary TDS"
                    ' Non-salary rows are filtered by DeductionDate between the two labels. Each
                    ' label is parsed by DateValue and sent as MM/dd/yyyy text, so a From date of
                    ' 1 April 2023 goes out as '04/01/2023'. The ID column is named ChllanID in
                    ' this table.
                    StrSql = "Select Distinct [ChllanID]  From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And DeductionDate >= '" & Format(DateValue(lblDateFrom.Text), "MM/dd/yyyy") & "'  And DeductionDate <= '" & Format(DateValue(lblDateTo.Text), "MM/dd/yyyy") & "'"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChllanID")) = True, "", sqlReaderTPForms.Item("ChllanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChllanID")) = True, " ", sqlReaderTPForms.Item("ChllanID").ToString)
                            End If
                        Loop
                    End If
                    sqlReaderTPForms.Close()
                Case "TCS"
                    ' TCS rows are filtered by date range just like non-salary rows, but the ID
                    ' column here is ChallanID.
                    StrSql = "Select Distinct ChallanID  From [TCS Transaction Entry Table] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And DeductionDate  >= '" & Format(DateValue(lblDateFrom.Text), "MM/dd/yyyy") & "'  And DeductionDate  <= '" & Format(DateValue(lblDateTo.Text), "MM/dd/yyyy") & "'"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, "", sqlReaderTPForms.Item("ChallanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, " ", sqlReaderTPForms.Item("ChallanID").ToString)
                            End If
                        Loop
                    End If
                    sqlReaderTPForms.Close()
                Case "TDS (Non-Resident)"
            End Select

            ' No challan IDs means there is nothing to list, and the grid keeps whatever it showed
            ' before.
            If strChallanID = "" Then
                Exit Sub
            End If
            ' Reads the deductor's Challan rows for the collected IDs. AY is matched against the
            ' FY's last four characters ("2024" for "2023-2024"), while stage one used the first
            ' four. Sorting by SectionCode places each section's rows together, which the
            ' previous-section check below depends on.
            StrSql = "Select * From Challan Where AssesseeNo = " & intDeductorAssesseeNo.ToString() & " And AY = @AY and ChallanID IN ( " & strChallanID & ")  Order by SectionCode"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                sprTDSReport.Visible = True
                sprTDSReport_Sheet1.Visible = True
                Dim intRow As Integer = 0
                Dim strPreviousSection As String

                ' Clears cell data for the whole sheet. Dropping RowCount to zero and then setting
                ' 20 discards rows left by an earlier report, together with their spans, fonts and
                ' borders. More rows are added one at a time as needed.
                sprTDSReport_Sheet1.ClearRange(-1, -1, -1, -1, True)
                sprTDSReport_Sheet1.RowCount = 0
                sprTDSReport_Sheet1.RowCount = 20
                ' Ten columns: 0–4 identify the challan as text, and 5–9 hold amounts using the
                ' shared numeric type.
                sprTDSReport_Sheet1.ColumnCount = 10
                sprTDSReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 60
                sprTDSReport_Sheet1.ColumnHeader.Rows.Get(0).Font = myheaderfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(0).Label = "Section"
                sprTDSReport_Sheet1.Columns.Get(0).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(0).Width = 55
                sprTDSReport_Sheet1.Columns.Get(0).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(0).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(1).Label = "Challan Date"
                sprTDSReport_Sheet1.Columns.Get(1).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(1).Width = 110
                sprTDSReport_Sheet1.Columns.Get(1).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(1).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(2).Label = "Challan No / Transfer Vou. No."
                sprTDSReport_Sheet1.Columns.Get(2).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(2).Width = 114
                sprTDSReport_Sheet1.Columns.Get(2).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(2).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(3).Label = "Cheque No./ Transfer ID No."
                sprTDSReport_Sheet1.Columns.Get(3).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(3).Width = 114
                sprTDSReport_Sheet1.Columns.Get(3).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(3).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(4).Label = "BSR Code"
                sprTDSReport_Sheet1.Columns.Get(4).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(4).Width = 70
                sprTDSReport_Sheet1.Columns.Get(4).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(4).Font = mycellfont
                sprTDSReport_Sheet1.Columns.Get(4).Visible = True

                ' Only the label of column 5 depends on the option; TCS challans show "TCS" and
                ' all others show "TDS".
                If cboReportOption.Text = "TCS" Then
                    sprTDSReport_Sheet1.ColumnHeader.Columns(5).Label = "TCS"
                Else
                    sprTDSReport_Sheet1.ColumnHeader.Columns(5).Label = "TDS"
                End If

                ' Columns 5–9 use the numeric cell type, so the Values written later show with
                ' separators.
                sprTDSReport_Sheet1.Columns.Get(5).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(5).Width = 100
                sprTDSReport_Sheet1.Columns.Get(5).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(6).Label = "Surcharge"
                sprTDSReport_Sheet1.Columns.Get(6).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(6).Width = 113
                sprTDSReport_Sheet1.Columns.Get(6).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(7).Label = "Edu. Cess"
                sprTDSReport_Sheet1.Columns.Get(7).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(7).Width = 90
                sprTDSReport_Sheet1.Columns.Get(7).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(8).Label = "Interest & Other"
                sprTDSReport_Sheet1.Columns.Get(8).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(8).Width = 90
                sprTDSReport_Sheet1.Columns.Get(8).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(9).Label = "Total Tax Deposited"
                sprTDSReport_Sheet1.Columns.Get(9).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(9).Width = 95
                sprTDSReport_Sheet1.Columns.Get(9).Font = mycellfont

                ' An empty previous section means the first row never triggers a total.
                strPreviousSection = ""
                Do While sqlReaderTPForms.Read
                    ' The sheet grows one row at a time once the 20 preset rows are used up.
                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                        sprTDSReport_Sheet1.RowCount = intRow + 1
                    End If
                    ' A change of section closes the previous group. With sections A, A, B: A rows
                    ' go to rows 0 and 1, the A total to row 2, and the first B row to row 3.
                    ' After the loop intRow is 4, and the B total goes there.
                    If IIf(IsDBNull(sqlReaderTPForms.Item("SectionCode")) = True, "", sqlReaderTPForms.Item("SectionCode")) <> strPreviousSection Then
                        ' Totals are written and reset only when the previous section was
                        ' non-blank. Leading rows with a blank section therefore get no total of
                        ' their own, and their sums carry into the next section's total.
                        If strPreviousSection <> "" Then
                            SetTotalRowForChallanSummaryReportSectionWise(intRow, dblTotalIncomeTax, dblTotalSurcharge, dblTotalEduCess, dblTotalOther, dblTotalTDS)
                            dblTotalIncomeTax = 0
                            dblTotalSurcharge = 0
                            dblTotalEduCess = 0
                            dblTotalOther = 0
                            dblTotalTDS = 0
                            ' The total row takes up the current row, so the challan is written on
                            ' the next row, which is grown if needed.
                            intRow = intRow + 1
                            If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                                sprTDSReport_Sheet1.RowCount = intRow + 1
                            End If
                        End If
                    End If
                    ' A NULL section shows as blank. The previous-section value is read back from
                    ' the cell so that it matches what the comparison will see next time.
                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SectionCode")) = True, "", sqlReaderTPForms("SectionCode"))
                    strPreviousSection = sprTDSReport_Sheet1.Cells(intRow, 0).Text
                    ' The payment date is formatted only when the value parses as a date. A NULL
                    ' or non-date value leaves the cell empty.
                    If IsDate(sqlReaderTPForms.Item("DateOfPayment")) = True Then
                        sprTDSReport_Sheet1.Cells(intRow, 1).Text = Format(DateValue(sqlReaderTPForms.Item("DateOfPayment")), "dd/MM/yyyy")
                    End If
                    sprTDSReport_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanSrNo")) = True, "", sqlReaderTPForms("ChallanSrNo"))
                    sprTDSReport_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChqNo")) = True, "", sqlReaderTPForms("ChqNo"))
                    sprTDSReport_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("BSRCode")) = True, "", sqlReaderTPForms("BSRCode"))

                    ' Each amount is shown with NULL as 0 and is also added to its section total
                    ' through Val.
                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = IIf(IsDBNull(sqlReaderTPForms.Item("IncomeTax")) = True, 0, sqlReaderTPForms("IncomeTax"))
                    dblTotalIncomeTax = dblTotalIncomeTax + Val(IIf(IsDBNull(sqlReaderTPForms.Item("IncomeTax")) = True, 0, sqlReaderTPForms("IncomeTax")))

                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                    dblTotalSurcharge = dblTotalSurcharge + Val(IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge")))

                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = IIf(IsDBNull(sqlReaderTPForms.Item("EducationCess")) = True, 0, sqlReaderTPForms("EducationCess"))
                    dblTotalEduCess = dblTotalEduCess + Val(IIf(IsDBNull(sqlReaderTPForms.Item("EducationCess")) = True, 0, sqlReaderTPForms("EducationCess")))


                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = IIf(IsDBNull(sqlReaderTPForms.Item("Interest")) = True, 0, sqlReaderTPForms("Interest"))
                    dblTotalOther = dblTotalOther + Val(IIf(IsDBNull(sqlReaderTPForms.Item("Interest")) = True, 0, sqlReaderTPForms("Interest")))

                    ' The Total column is summed from the stored Total, not rebuilt from the four
                    ' amounts before it.
                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = IIf(IsDBNull(sqlReaderTPForms.Item("Total")) = True, 0, sqlReaderTPForms("Total"))
                    dblTotalTDS = dblTotalTDS + Val(IIf(IsDBNull(sqlReaderTPForms.Item("Total")) = True, 0, sqlReaderTPForms("Total")))

                    ' Each challan takes exactly one row.
                    intRow = intRow + 1
                Loop
                ' The loop writes a total only when the section changes, so the last section's
                ' total is written here, on the row after its last challan.
                If intRow > 0 Then
                    SetTotalRowForChallanSummaryReportSectionWise(intRow, dblTotalIncomeTax, dblTotalSurcharge, dblTotalEduCess, dblTotalOther, dblTotalTDS)
                End If
            Else
                ' When no Challan rows match, the grid is shown without being cleared, so the
                ' previous report's content stays on screen.
                sprTDSReport.Visible = True
            End If
            ' In the row path, the loop reads to the end but leaves the reader open; it is closed
            ' here on both paths.
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one section total row: a bold "Total" label spanning columns 0–4, and the five sums
    ''' in columns 5–9, with a border around the row. It grows the sheet when intRow is past the
    ''' end. The caller resets its sums and moves past this row afterwards.
    ''' </summary>
    Private Sub SetTotalRowForChallanSummaryReportSectionWise(ByVal intRow As Integer, ByVal dblTotalIncomeTax As Double, ByVal dblTotalSurcharge As Double, ByVal dblTotalEduCess As Double, ByVal dblTotalOther As Double, ByVal dblTotalTDS As Double)
        Try
            ' The font and border are created on every call. The local LineBorder1 hides the form
            ' field of the same name inside this method.
            Dim mybold As New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
            Dim LineBorder1 As New FarPoint.Win.LineBorder(Color.Black)

            If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                sprTDSReport_Sheet1.RowCount = intRow + 1
            End If

            sprTDSReport_Sheet1.Cells.Get(intRow, 0).Font = mybold

            sprTDSReport_Sheet1.Cells(intRow, 0).Text = "Total"
            ' The span merges the label across the section, date, challan number, cheque number
            ' and BSR code cells.
            sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 5

            sprTDSReport_Sheet1.Rows.Get(intRow).Border = LineBorder1

            sprTDSReport_Sheet1.Cells.Get(intRow, 5).Font = mybold
            sprTDSReport_Sheet1.Cells(intRow, 5).Value = dblTotalIncomeTax

            sprTDSReport_Sheet1.Cells.Get(intRow, 6).Font = mybold
            sprTDSReport_Sheet1.Cells(intRow, 6).Value = dblTotalSurcharge

            sprTDSReport_Sheet1.Cells.Get(intRow, 7).Font = mybold
            sprTDSReport_Sheet1.Cells(intRow, 7).Value = dblTotalEduCess

            sprTDSReport_Sheet1.Cells.Get(intRow, 8).Font = mybold
            sprTDSReport_Sheet1.Cells(intRow, 8).Value = dblTotalOther

            sprTDSReport_Sheet1.Cells.Get(intRow, 9).Font = mybold
            sprTDSReport_Sheet1.Cells(intRow, 9).Value = dblTotalTDS
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Lists each challan with its deductee transactions under it. For every Challan row it writes
    ''' a section heading when the section changes, a bordered challan line, one row per transaction
    ''' tied to that challan, a total of those transactions, the challan's own deposited amounts,
    ''' and a blank spacer. For example, the first challan of section S with three deductees uses
    ''' row 0 for the heading, row 1 for a spacer, row 2 for the challan line, rows 3–5 for
    ''' deductees, rows 6 and 7 for the two totals, and row 8 for the spacer; the next challan in S
    ''' starts at row 9.
    ''' </summary>
    Private Sub ShowChallanDetailsReport2()
        Try
            ' This holds the ID list during stage one, then holds the single ID of the challan
            ' being laid out.
            Dim strChallanID As String = ""
            Dim intRow As Integer = 0
            Dim strPreviousSection As String
            Dim strSqlDeductee As String
            ' Separate reader for the per-challan deductee queries, opened and closed once for
            ' each challan.
            Dim sqlReaderDeductee As SqlDataReader
            ' Running sums of the deductee rows. They are reset for every challan, where the
            ' summary report resets them for every section.
            Dim dblTotalIncomeTax As Double = 0
            Dim dblTotalSurcharge As Double = 0
            Dim dblTotalEduCess As Double = 0
            Dim dblTotalOther As Double = 0
            Dim dblTotalTDS As Double = 0
            ' Stage one is the same as in the summary report: the option picks the table and the
            ' filter, and the distinct challan IDs are joined with commas.
            Select Case cboReportOption.Text
                Case "Salary TDS"
                    StrSql = "Select Distinct [ChallanID]  From [Employee Quarterly TDS Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And Quarter = @Quarter and  FinancialYear = @FinancialYear"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                    sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, "", sqlReaderTPForms.Item("ChallanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, " ", sqlReaderTPForms.Item("ChallanID").ToString)
                            End If
                        Loop
                    End If
                    sqlReaderTPForms.Close()
                Case "Non-Salary TDS"
                    StrSql = "Select Distinct [ChllanID]  From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And DeductionDate >= '" & Format(DateValue(lblDateFrom.Text), "MM/dd/yyyy") & "'  And DeductionDate <= '" & Format(DateValue(lblDateTo.Text), "MM/dd/yyyy") & "'"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChllanID")) = True, "", sqlReaderTPForms.Item("ChllanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChllanID")) = True, " ", sqlReaderTPForms.Item("ChllanID").ToString)
                            End If
                        Loop
                    End If
                    sqlReaderTPForms.Close()
                Case "TCS"
                    StrSql = "Select Distinct ChallanID  From [TCS Transaction Entry Table] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString() & " And  ChallanFlag = 2 And DeductionDate  >= '" & Format(DateValue(lblDateFrom.Text), "MM/dd/yyyy") & "'  And DeductionDate  <= '" & Format(DateValue(lblDateTo.Text), "MM/dd/yyyy") & "'"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    strChallanID = ""
                    If sqlReaderTPForms.HasRows = True Then
                        Do While sqlReaderTPForms.Read
                            If strChallanID = "" Then
                                strChallanID = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, "", sqlReaderTPForms.Item("ChallanID").ToString)
                            Else
                                strChallanID = strChallanID + "," + IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, " ", sqlReaderTPForms.Item("ChallanID").ToString)
                            End If
                        Loop
                    End If
                    sqlReaderTPForms.Close()
                Case "TDS (Non-Resident)"
            End Select

            ' With no challan IDs, the method exits without touching the grid.
            If strChallanID = "" Then
                Exit Sub
            End If
            ' The extra DateOfPayment key lists a section's challans in order of deposit date.
            StrSql = "Select * From Challan Where AssesseeNo = " & intDeductorAssesseeNo.ToString() & " And AY = @AY and ChallanID IN ( " & strChallanID & ")  Order by SectionCode,DateOfPayment"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                sprTDSReport.Visible = True
                sprTDSReport_Sheet1.Visible = True
                ' The Challan rows are copied into a table and the reader is closed before the
                ' loop. The loop runs a new deductee query on cnTpForms for each challan, and a
                ' SqlConnection without multiple active result sets rejects a new command while
                ' another reader is still open.
                Dim dtResult As DataTable = ReaderToTable(sqlReaderTPForms)
                sqlReaderTPForms.Close()
                Dim count As Integer
                Dim dataRows As DataRowCollection
                Dim i As Integer = 0

                dataRows = dtResult.Rows
                count = dataRows.Count

                Dim mydatarow As DataRow

                ' The reset works as in the summary report: data is cleared and rows are dropped
                ' to zero, then 20, so an earlier layout's spans and borders go away.
                sprTDSReport_Sheet1.ClearRange(-1, -1, -1, -1, True)
                sprTDSReport_Sheet1.RowCount = 0
                sprTDSReport_Sheet1.RowCount = 20
                ' Eleven columns: name, PAN, date, amount paid, rate, the four tax parts, total,
                ' and amount after tax.
                sprTDSReport_Sheet1.ColumnCount = 11
                sprTDSReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 40
                sprTDSReport_Sheet1.ColumnHeader.Rows.Get(0).Font = myheaderfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(0).Label = "Deductee Name"
                sprTDSReport_Sheet1.Columns.Get(0).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(0).Width = 200
                sprTDSReport_Sheet1.Columns.Get(0).HorizontalAlignment = CellHorizontalAlignment.Left
                sprTDSReport_Sheet1.Columns.Get(0).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(1).Label = "PAN"
                sprTDSReport_Sheet1.Columns.Get(1).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(1).Width = 110
                sprTDSReport_Sheet1.Columns.Get(1).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(1).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(2).Label = "Date of Payment"
                sprTDSReport_Sheet1.Columns.Get(2).CellType = TextSprCelltype
                sprTDSReport_Sheet1.Columns.Get(2).Width = 90
                sprTDSReport_Sheet1.Columns.Get(2).HorizontalAlignment = CellHorizontalAlignment.Center
                sprTDSReport_Sheet1.Columns.Get(2).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(3).Label = "Amount Paid"
                ' Column 4's header is made visible again on every build, because the salary
                ' branch hides it.
                sprTDSReport_Sheet1.ColumnHeader.Columns(4).Visible = True

                sprTDSReport_Sheet1.Columns.Get(3).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(3).Width = 120
                sprTDSReport_Sheet1.Columns.Get(3).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(4).Label = "TDS Rate"
                sprTDSReport_Sheet1.Columns.Get(4).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(4).Width = 120
                sprTDSReport_Sheet1.Columns.Get(4).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(5).Label = "TDS"
                sprTDSReport_Sheet1.Columns.Get(5).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(5).Width = 90
                sprTDSReport_Sheet1.Columns.Get(5).Font = mycellfont


                sprTDSReport_Sheet1.ColumnHeader.Columns(6).Label = "Surcharge"
                sprTDSReport_Sheet1.Columns.Get(6).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(6).Width = 113
                sprTDSReport_Sheet1.Columns.Get(6).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(7).Label = "Edu. Cess"
                sprTDSReport_Sheet1.Columns.Get(7).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(7).Width = 113
                sprTDSReport_Sheet1.Columns.Get(7).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(8).Label = "Interest & Other"
                sprTDSReport_Sheet1.Columns.Get(8).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(8).Width = 90
                sprTDSReport_Sheet1.Columns.Get(8).Font = mycellfont


                sprTDSReport_Sheet1.ColumnHeader.Columns(9).Label = "Total TDS"
                sprTDSReport_Sheet1.Columns.Get(9).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(9).Width = 95
                sprTDSReport_Sheet1.Columns.Get(9).Font = mycellfont

                sprTDSReport_Sheet1.ColumnHeader.Columns(10).Label = "Amt. After TDS"
                ' Column 10 is shown again on every build for the same reason as column 4.
                sprTDSReport_Sheet1.Columns(10).Visible = True
                sprTDSReport_Sheet1.Columns.Get(10).CellType = NumSprCelltype
                sprTDSReport_Sheet1.Columns.Get(10).Width = 95
                sprTDSReport_Sheet1.Columns.Get(10).Font = mycellfont

                strPreviousSection = ""
                ' Each pass lays out one challan from the buffered table.
                Do While i < count
                    mydatarow = dataRows(i)
                    ' The first challan gets a heading unless its section is blank, since the
                    ' previous section starts as "".
                    If strPreviousSection <> IIf(IsDBNull(mydatarow("SectionCode")) = True, "", mydatarow("SectionCode")) Then

                        If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                            sprTDSReport_Sheet1.RowCount = intRow + 1
                        End If
                        ' The section heading spans all eleven columns, is centred and uses the
                        ' large bold font.
                        sprTDSReport_Sheet1.Cells(intRow, 0).Text = "Section - " & IIf(IsDBNull(mydatarow("SectionCode")) = True, "", mydatarow("SectionCode"))
                        strPreviousSection = IIf(IsDBNull(mydatarow("SectionCode")) = True, "", mydatarow("SectionCode"))
                        sprTDSReport_Sheet1.Cells.Get(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                        sprTDSReport_Sheet1.Cells.Get(intRow, 0).Font = myboldfont
                        sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 11

                        intRow = intRow + 1

                        ' The row after the heading is a blank spacer spanning the full width.
                        If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                            sprTDSReport_Sheet1.RowCount = intRow + 1
                        End If

                        sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 11
                        intRow = intRow + 1
                    End If
                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                        sprTDSReport_Sheet1.RowCount = intRow + 1
                    End If

                    ' The challan line is bordered, spans all columns and is left-aligned, so one
                    ' text string describes the deposit.
                    sprTDSReport_Sheet1.Rows.Get(intRow).Border = LineBorder1
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 11
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).Font = myboldfont

                    ' The line text is written only when DateOfPayment is a date. Otherwise the
                    ' row stays as an empty bordered line.
                    If IsDate(mydatarow("DateOfPayment")) = True Then
                        sprTDSReport_Sheet1.Cells(intRow, 0).Text = "Date of Deposit : " & Format(DateValue(mydatarow("DateOfPayment")), "dd/MM/yyyy") & "    Challan. No : " & IIf(IsDBNull(mydatarow("ChallanSrNo")) = True, "", mydatarow("ChallanSrNo")) & "  Cheque. No : " & IIf(IsDBNull(mydatarow("ChqNo")) = True, "", mydatarow("ChqNo")) & "  BSR Code : " & IIf(IsDBNull(mydatarow("BSRCode")) = True, "", mydatarow("BSRCode"))
                    End If

                    ' From here, deductee rows follow directly beneath the challan line.
                    intRow = intRow + 1
                    ' This ID goes straight into the deductee query below, and a NULL ID becomes
                    ' 0.
                    strChallanID = IIf(IsDBNull(mydatarow("ChallanID")) = True, 0, mydatarow("ChallanID"))
                    dblTotalIncomeTax = 0
                    dblTotalSurcharge = 0
                    dblTotalEduCess = 0
                    dblTotalOther = 0
                    dblTotalTDS = 0

                    ' The report option picks the transaction table for this challan's deductee
                    ' rows. "TDS (Non-Resident)" adds none, so both of its totals follow right
                    ' after the challan line.
                    Select Case cboReportOption.Text
                        Case "Salary TDS"
                            ' Salary rows have no rate and no amount-after-tax, so header column 4
                            ' and column 10 are hidden for this option.
                            sprTDSReport_Sheet1.ColumnHeader.Columns(4).Visible = False
                            sprTDSReport_Sheet1.Columns(10).Visible = False
                            ' Quarterly TDS rows are joined to monthly salary rows for the same
                            ' deductor, employee, year and month. That row's Salary Payable
                            ' becomes Amount Paid. There is no quarter filter; the challan ID
                            ' limits the rows.
                            strSqlDeductee = "SELECT e1.EmployeeName,e1.EmployeePan, e1.DeductionDate,e1.TDS"
                            strSqlDeductee = strSqlDeductee & ",e1.Surcharge,e1.EducationCess,e1.TotalTDS ,e2.SalaryPayable As Income FROM [Employee Quarterly TDS Details]e1,[Monthly Salary Details] e2"
                            strSqlDeductee = strSqlDeductee & " where (e2.DeductorAssesseeNo = e1.DeductorAssesseeNo) and (e2.employeeid= e1.employeeid) and (e2.FY = e1.FinancialYear) and (e2.SalMonth = e1.MonthName)"
                            ' Rows are limited to this deductor, the FY's starting year and this
                            ' challan's ID, and sorted by employee name.
                            strSqlDeductee = strSqlDeductee & " and  e1.DeductorAssesseeNo= " & intDeductorAssesseeNo.ToString() & " And e1.FinancialYear=@FinancialYear And e1.ChallanID =" & strChallanID & " Order By e1.EmployeeName"
                            Dim sqlCmdDeductee As New SqlClient.SqlCommand(strSqlDeductee, cnTpForms)
                            sqlCmdDeductee.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                            sqlReaderDeductee = sqlCmdDeductee.ExecuteReader
                            If sqlReaderDeductee.HasRows = True Then
                                Do While sqlReaderDeductee.Read
                                    ' Deductee rows grow the sheet one row at a time, just as the
                                    ' other row kinds do.
                                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                                        sprTDSReport_Sheet1.RowCount = intRow + 1
                                    End If

                                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderDeductee.Item("EmployeeName")) = True, "", sqlReaderDeductee.Item("EmployeeName"))
                                    sprTDSReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderDeductee.Item("EmployeePan")) = True, "", sqlReaderDeductee.Item("EmployeePan"))
                                    If IsDate(sqlReaderDeductee.Item("DeductionDate")) = True Then
                                        sprTDSReport_Sheet1.Cells(intRow, 2).Text = Format(DateValue(sqlReaderDeductee.Item("DeductionDate")), "dd/MM/yyyy")
                                    End If
                                    ' Amount Paid is the joined Salary Payable value aliased as
                                    ' Income, with NULL shown as 0.
                                    sprTDSReport_Sheet1.Cells(intRow, 3).Value = IIf(IsDBNull(sqlReaderDeductee.Item("Income")) = True, 0, sqlReaderDeductee.Item("Income"))
                                    ' Each tax part is shown through Val and also added to the
                                    ' challan's running sum.
                                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("TDS")) = True, 0, sqlReaderDeductee.Item("TDS")))
                                    dblTotalIncomeTax = dblTotalIncomeTax + Val(IIf(IsDBNull(sqlReaderDeductee.Item("TDS")) = True, 0, sqlReaderDeductee.Item("TDS")))
                                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    dblTotalSurcharge = dblTotalSurcharge + Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("EducationCess")) = True, 0, sqlReaderDeductee.Item("EducationCess")))
                                    dblTotalEduCess = dblTotalEduCess + Val(IIf(IsDBNull(sqlReaderDeductee.Item("EducationCess")) = True, 0, sqlReaderDeductee.Item("EducationCess")))
                                    ' Column 8 is always 0 for deductee rows. No branch adds to
                                    ' dblTotalOther, so the transaction total for that column
                                    ' stays 0.
                                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = 0
                                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    dblTotalTDS = dblTotalTDS + Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    intRow = intRow + 1
                                Loop
                                ' The reader is closed inside the rows branch, and the check below
                                ' closes it when there were no rows. Either way it is shut before
                                ' the next challan's query.
                                sqlReaderDeductee.Close()
                            End If
                            If Not sqlReaderDeductee.IsClosed Then
                                sqlReaderDeductee.Close()
                            End If
                        Case "Non-Salary TDS"
                            ' Non-salary rows for this challan are matched on FY (the first four
                            ' characters of the FY text) and on the ChllanID column, and sorted by
                            ' deductee name.
                            strSqlDeductee = "Select DeducteeName,DeducteePAN, DeductionDate,AmtPaidCredited,RateChangedStatus,ChangedRate,TDSRate,Tax,Surcharge,EC,TotalTDS,AmtAfterTDS From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FY=@FY And ChllanID =" & strChallanID & " Order By DeducteeName"
                            Dim sqlCmdDeductee As New SqlClient.SqlCommand(strSqlDeductee, cnTpForms)
                            sqlCmdDeductee.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                            sqlReaderDeductee = sqlCmdDeductee.ExecuteReader
                            ' Columns 4 and 10 are shown, since these rows carry a rate and an
                            ' amount after tax.
                            sprTDSReport_Sheet1.ColumnHeader.Columns(4).Visible = True
                            sprTDSReport_Sheet1.Columns(10).Visible = True
                            If sqlReaderDeductee.HasRows = True Then
                                Do While sqlReaderDeductee.Read
                                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                                        sprTDSReport_Sheet1.RowCount = intRow + 1
                                    End If

                                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderDeductee.Item("DeducteeName")) = True, "", sqlReaderDeductee.Item("DeducteeName"))
                                    sprTDSReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderDeductee.Item("DeducteePAN")) = True, "", sqlReaderDeductee.Item("DeducteePAN"))
                                    If IsDate(sqlReaderDeductee.Item("DeductionDate")) = True Then
                                        sprTDSReport_Sheet1.Cells(intRow, 2).Text = Format(DateValue(sqlReaderDeductee.Item("DeductionDate")), "dd/MM/yyyy")
                                    End If
                                    sprTDSReport_Sheet1.Cells(intRow, 3).Value = IIf(IsDBNull(sqlReaderDeductee.Item("AmtPaidCredited")) = True, 0, sqlReaderDeductee.Item("AmtPaidCredited"))
                                    ' A RateChangedStatus of 1 shows ChangedRate; any other value
                                    ' shows TDSRate. With status 1, ChangedRate 1 and TDSRate 10,
                                    ' the cell shows 1.
                                    If Val(sqlReaderDeductee.Item("RateChangedStatus")) = 1 Then
                                        sprTDSReport_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("ChangedRate")) = True, 0, sqlReaderDeductee.Item("ChangedRate")))
                                    Else
                                        sprTDSReport_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("TDSRate")) = True, 0, sqlReaderDeductee.Item("TDSRate")))
                                    End If
                                    ' The Tax column fills the "TDS" column and the income-tax
                                    ' running sum.
                                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("Tax")) = True, 0, sqlReaderDeductee.Item("Tax")))
                                    dblTotalIncomeTax = dblTotalIncomeTax + Val(IIf(IsDBNull(sqlReaderDeductee.Item("Tax")) = True, 0, sqlReaderDeductee.Item("Tax")))
                                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    dblTotalSurcharge = dblTotalSurcharge + Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("EC")) = True, 0, sqlReaderDeductee.Item("EC")))
                                    dblTotalEduCess = dblTotalEduCess + Val(IIf(IsDBNull(sqlReaderDeductee.Item("EC")) = True, 0, sqlReaderDeductee.Item("EC")))
                                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = 0
                                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    dblTotalTDS = dblTotalTDS + Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    ' Amount after tax is shown for each row but is not totalled.
                                    sprTDSReport_Sheet1.Cells(intRow, 10).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("AmtAfterTDS")) = True, 0, sqlReaderDeductee.Item("AmtAfterTDS")))
                                    intRow = intRow + 1
                                Loop
                                sqlReaderDeductee.Close()
                            End If
                            If Not sqlReaderDeductee.IsClosed Then
                                sqlReaderDeductee.Close()
                            End If
                        Case "TCS"
                            ' TCS rows for this challan are read from the purchaser columns,
                            ' matched on FY and ChallanID, and sorted by purchaser name.
                            strSqlDeductee = "Select PurchaserName,PurchaserPAN,DeductionDate,AmountPaid,CustomeRateStatus,CustomRate,Rate,IncomeTax,Surcharge,EC,TotalTDS,AmountAfterTDS From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FY=@FY And ChallanID =" & strChallanID & " Order By PurchaserName"
                            Dim sqlCmdDeductee As New SqlClient.SqlCommand(strSqlDeductee, cnTpForms)
                            sqlCmdDeductee.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                            sqlReaderDeductee = sqlCmdDeductee.ExecuteReader
                            sprTDSReport_Sheet1.ColumnHeader.Columns(4).Visible = True
                            sprTDSReport_Sheet1.Columns(10).Visible = True
                            If sqlReaderDeductee.HasRows = True Then
                                Do While sqlReaderDeductee.Read
                                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                                        sprTDSReport_Sheet1.RowCount = intRow + 1
                                    End If
                                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderDeductee.Item("PurchaserName")) = True, "", sqlReaderDeductee.Item("PurchaserName"))
                                    sprTDSReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderDeductee.Item("PurchaserPAN")) = True, "", sqlReaderDeductee.Item("PurchaserPAN"))
                                    If IsDate(sqlReaderDeductee.Item("DeductionDate")) = True Then
                                        sprTDSReport_Sheet1.Cells(intRow, 2).Text = Format(DateValue(sqlReaderDeductee.Item("DeductionDate")), "dd/MM/yyyy")
                                    End If
                                    sprTDSReport_Sheet1.Cells(intRow, 3).Value = IIf(IsDBNull(sqlReaderDeductee.Item("AmountPaid")) = True, 0, sqlReaderDeductee.Item("AmountPaid"))
                                    ' A CustomeRateStatus of 1 shows CustomRate; any other value
                                    ' shows Rate.
                                    If Val(sqlReaderDeductee.Item("CustomeRateStatus")) = 1 Then
                                        sprTDSReport_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("CustomRate")) = True, 0, sqlReaderDeductee.Item("CustomRate")))
                                    Else
                                        sprTDSReport_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("Rate")) = True, 0, sqlReaderDeductee.Item("Rate")))
                                    End If
                                    ' TCS IncomeTax fills the "TDS" column and the same running
                                    ' sum as the other options.
                                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("IncomeTax")) = True, 0, sqlReaderDeductee.Item("IncomeTax")))
                                    dblTotalIncomeTax = dblTotalIncomeTax + Val(IIf(IsDBNull(sqlReaderDeductee.Item("IncomeTax")) = True, 0, sqlReaderDeductee.Item("IncomeTax")))
                                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    dblTotalSurcharge = dblTotalSurcharge + Val(IIf(IsDBNull(sqlReaderDeductee.Item("Surcharge")) = True, 0, sqlReaderDeductee.Item("Surcharge")))
                                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("EC")) = True, 0, sqlReaderDeductee.Item("EC")))
                                    dblTotalEduCess = dblTotalEduCess + Val(IIf(IsDBNull(sqlReaderDeductee.Item("EC")) = True, 0, sqlReaderDeductee.Item("EC")))
                                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = 0
                                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    dblTotalTDS = dblTotalTDS + Val(IIf(IsDBNull(sqlReaderDeductee.Item("TotalTDS")) = True, 0, sqlReaderDeductee.Item("TotalTDS")))
                                    sprTDSReport_Sheet1.Cells(intRow, 10).Value = Val(IIf(IsDBNull(sqlReaderDeductee.Item("AmountAfterTDS")) = True, 0, sqlReaderDeductee.Item("AmountAfterTDS")))
                                    intRow = intRow + 1
                                Loop
                                sqlReaderDeductee.Close()
                            End If
                            If sqlReaderDeductee.IsClosed = False Then
                                sqlReaderDeductee.Close()
                            End If
                        ' This option adds no deductee rows, so the transaction total row that
                        ' follows shows zeros.
                        Case "TDS (Non-Resident)"
                    End Select

                    ' The transaction total row follows the last deductee row, or the challan line
                    ' if there were no deductees.
                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                        sprTDSReport_Sheet1.RowCount = intRow + 1
                    End If
                    ' Show total as per Deductee's Detail deducted
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).Font = mycellfontbold
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 5
                    ' The label spans columns 0–4, and the five sums fill columns 5–9 in the same
                    ' order as the deductee rows.
                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = "Total as per TDS Transaction"
                    sprTDSReport_Sheet1.Rows.Get(intRow).Border = LineBorder1

                    sprTDSReport_Sheet1.Cells(intRow, 5).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = dblTotalIncomeTax

                    sprTDSReport_Sheet1.Cells(intRow, 6).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = dblTotalSurcharge

                    sprTDSReport_Sheet1.Cells(intRow, 7).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = dblTotalEduCess

                    sprTDSReport_Sheet1.Cells(intRow, 8).Font = myboldfont
                    ' This shows dblTotalOther, which is still 0 at this point.
                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = dblTotalOther

                    sprTDSReport_Sheet1.Cells(intRow, 9).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = dblTotalTDS
                    intRow = intRow + 1
                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                        sprTDSReport_Sheet1.RowCount = intRow + 1
                    End If
                    ' Show total as per Challan Deposited
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                    ' The label style matches the transaction total above, so the two rows read as
                    ' a pair.
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).Font = mycellfontbold
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 5
                    sprTDSReport_Sheet1.Cells(intRow, 0).Text = "Total as per Challan Deposited"
                    sprTDSReport_Sheet1.Rows.Get(intRow).Border = LineBorder1

                    sprTDSReport_Sheet1.Cells(intRow, 5).Font = myboldfont
                    ' These amounts come from the buffered Challan row itself, so the two total
                    ' rows set the deductee sums against the deposited amounts column by column.
                    ' NULL shows as 0.
                    sprTDSReport_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(mydatarow("IncomeTax")) = True, 0, mydatarow("IncomeTax")))

                    sprTDSReport_Sheet1.Cells(intRow, 6).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(mydatarow("Surcharge")) = True, 0, mydatarow("Surcharge")))

                    sprTDSReport_Sheet1.Cells(intRow, 7).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(mydatarow("EducationCess")) = True, 0, mydatarow("EducationCess")))

                    sprTDSReport_Sheet1.Cells(intRow, 8).Font = myboldfont
                    ' Here the challan's Interest fills column 8, while the transaction total
                    ' above always has 0 in that column.
                    sprTDSReport_Sheet1.Cells(intRow, 8).Value = Val(IIf(IsDBNull(mydatarow("Interest")) = True, 0, mydatarow("Interest")))

                    sprTDSReport_Sheet1.Cells(intRow, 9).Font = myboldfont
                    sprTDSReport_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(mydatarow("Total")) = True, 0, mydatarow("Total")))
                    intRow = intRow + 1
                    If intRow > sprTDSReport_Sheet1.RowCount - 1 Then
                        sprTDSReport_Sheet1.RowCount = intRow + 1
                    End If
                    ' A full-width blank spacer separates this challan from the next one.
                    sprTDSReport_Sheet1.Cells.Get(intRow, 0).ColumnSpan = 11
                    intRow = intRow + 1

                    ' Moves to the next buffered Challan row. intRow carries over, so the next
                    ' challan starts below the spacer.
                    i = i + 1
                Loop

                sprTDSReport.Visible = True

            Else
                ' When no Challan rows match, the sheet is hidden but not cleared. This also
                ' blocks preview and print until a report with rows is built.
                sprTDSReport_Sheet1.Visible = False
            End If
            ' In the rows path the reader was already closed after buffering, so this check closes
            ' it only on the no-rows path.
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Copies a forward-only reader into a DataTable. It creates one column per field, named and
    ''' typed as the reader reports, then copies every remaining row value by value. DBNull values
    ''' are copied unchanged, so callers' IsDBNull checks still work. The reader is left at its end
    ''' and still open, and the caller closes it.
    ''' </summary>
    Private Function ReaderToTable(ByVal reader As SqlDataReader) As DataTable
        Try
            Dim dataTable As DataTable = New DataTable()
            Dim dataColumn As DataColumn
            Dim dataRow As DataRow
            Dim i As Integer

            ' Columns are built from the reader's schema before any row is read, so the field
            ' order and types match the query.
            For i = 0 To reader.FieldCount - 1
                dataColumn = New DataColumn()
                dataColumn.ColumnName = reader.GetName(i)
                dataColumn.DataType = reader.GetFieldType(i)
                dataTable.Columns.Add(dataColumn)
            Next
            While reader.Read()
                dataRow = dataTable.NewRow()
                For i = 0 To reader.FieldCount - 1
                    ' Values are copied by position, which works because the columns were added in
                    ' field order.
                    dataRow(i) = reader(i)
                Next
                dataTable.Rows.Add(dataRow)
            End While
            Return dataTable
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Serves both Preview and Print: the settings are the same for both, and only the Preview flag
    ''' and job name depend on which button raised the event.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click, cmdPrint.Click
        Try
            ' When the licence type is DEMO_EXPIRED, a message is shown and nothing is printed.
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Authorisation Faild")
                Exit Sub
            End If
            ' Printing happens only while the sheet is visible. A details report that found no
            ' Challan rows hides the sheet, so both buttons then do nothing.
            If sprTDSReport_Sheet1.Visible = True Then
                ' The header uses Spread print codes: /n starts a new line, /c centres, /fb1 and
                ' /fb0 turn bold on and off, and /fu1 and /fu0 do the same for underline. It shows
                ' the report type underlined, the organisation name from frmOrganisationIndex's
                ' three name boxes, then the FY and the From–To period. The long runs of spaces
                ' and /n codes pad the layout.
                Dim strHeader As String = "/n/n/c/fb1/fu1" & cboReportType.Text & "/fu0/n/n/c/fb1" & frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text & "/fb0/fb1/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/n/fb1" & _
                                          "   F.Y. : " & cboFY.Text & "                                                                                                                                                                                                   " & _
                                          "Period  From : " & lblDateFrom.Text & "  To  " & lblDateTo.Text & "/fb0/n/n/n/n/n/n/n/n/n/n                 "

                ' The footer puts underlined text on the left, then /r right-aligns "Date :"
                ' followed by today's date as dd/MM/yyyy.
                Dim strFooter As String = "/n/n/n/n/fu1www.reports-site.example/fu0/rDate :" & Format(Today, "dd/MM/yyyy")
                sprTDSReport.Sheets(0).PrintInfo.ShowShadows = False
                ' The print dialog is shown for both buttons, so the printer can still be chosen
                ' when previewing.
                sprTDSReport.Sheets(0).PrintInfo.ShowPrintDialog = True
                ' The sender tells which button was clicked: Print sends straight to the dialog
                ' without a preview, and Preview shows the preview window.
                If sender.Equals(cmdPrint) Then
                    sprTDSReport.Sheets(0).PrintInfo.Preview = False
                    sprTDSReport.Sheets(0).PrintInfo.JobName = "Taxpro EnterPrize"
                Else
                    sprTDSReport.Sheets(0).PrintInfo.Preview = True
                End If
                sprTDSReport.Sheets(0).PrintInfo.Header = strHeader
                sprTDSReport.Sheets(0).PrintInfo.Footer = strFooter
                ' Left and top margins are set on Sheets(0)'s PrintInfo, along with the header and
                ' footer.
                sprTDSReport.Sheets(0).PrintInfo.Margin.Left = 50
                sprTDSReport.Sheets(0).PrintInfo.Margin.Top = 60
                ' Smart print lets Spread apply its own rules for fitting the sheet to the page.
                sprTDSReport.Sheets(0).PrintInfo.UseSmartPrint = True
                sprTDSReport.PrintSheet(sprTDSReport_Sheet1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
