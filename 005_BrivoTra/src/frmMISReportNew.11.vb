Imports BrivoTra.Errors
Partial Public Class frmMISReportNew
    Inherits Form

    ''' <summary>
    ''' Rebuilds the report sheet according to ChildTag. Values 0, 1 and 2 list payees grouped by
    ''' group, city or work status. Value 3 lists transactions for every financial year found. Value
    ''' 4 lists transactions for the year in cboYear, for all payees or for the one chosen in
    ''' cboEmp_Ded_Purchaser. cboPeriod chooses the monthly (index -1 or 0), quarterly (1) or annual
    ''' (2) layout.
    ''' </summary>
    Private Sub FilterDeductee()
        ' Any runtime error jumps to L1, which logs it and resumes at L0 to close the shared
        ' reader. Unless the connection enables MARS it allows only one open reader, so a reader
        ' left open would make the next ExecuteReader on cnTpForms fail.
        On Error GoTo L1
        'Code for Deductee Filter
        Dim RowNo As Integer
        ' strGroup has two jobs. In the payee list loop it holds the previous record's grouping
        ' key, and in the quarter layouts it holds the quarter label. Before the first payee
        ' record it is unset, and VB compares an unset string as equal to an empty one. So a first
        ' record whose key is empty, such as an empty city, gets no heading row above it.
        Dim strGroup, tempString, strQuarter1, strQuarter2, strQuarter3, strQuarter4 As String
        ' These strings hold the start and end of each quarter as day/month/year text. strQuarter1
        ' and strQuarter2 bound quarter 1, and the 21/22, 31/32 and 41/42 pairs bound quarters 2
        ' to 4. For a start year N they cover 1 April to 30 June N, 1 July to 30 September N, 1
        ' October to 31 December N, and 1 January to 31 March of the closing year.
        Dim strQuarter21, strQuarter22, strQuarter31, strQuarter32, strQuarter41, strQuarter42 As String
        ' In the single-payee monthly layout, strListOfMonth collects that payee's month numbers
        ' as comma-separated text. strTemp holds the current record's grouping key in the payee
        ' list loop.
        Dim strListOfMonth, strTemp As String
        ' FilterType tells the payee list loop which column supplies the grouping key: 0 for
        ' Group, 1 for City and 2 for WorkStatus. Cases 0 to 2 set it, and it stays 0 on any path
        ' that does not.
        Dim FilterType, DeducteeCount, ColumnCount, GroupPAN As Integer
        ' ReportHeader starts False and only cases 0 to 2 set it True. The heading test in the
        ' payee loop inserts group rows only while it is True.
        Dim ReportHeader As Boolean
        ' This double-line border marks group, month and quarter heading rows.
        Dim MyComplexBorder As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine))
        Dim TempButtonCell As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' Before each Fill, sqlAdap is replaced by a new adapter built on cnTpForms with that
        ' step's query. So each fill runs only the query it was created with.
        Dim sqlAdap As New SqlClient.SqlDataAdapter
        Dim sqlAdap1 As New SqlClient.SqlDataAdapter
        ' For value 3, dsDetail holds the list of financial years. For value 4, it holds the
        ' chosen payee's month list. Both paths read it back as Tables(0).
        Dim dsDetail As New DataSet
        ' ds holds the month lists of the monthly layouts. Value 3 clears it for each year. The
        ' all-payee monthly path of value 4 fills it only once, while it is still empty.
        Dim ds As New DataSet
        ' Code for Clearing the Existing Grid
        sprReport_Sheet1.RowCount = 0
        ' Setting the count to 0 first throws away the previous report's rows. The 50 new rows
        ' start blank, and the writes below add rows one at a time as RowNo nears the end.
        sprReport_Sheet1.RowCount = 50
        ' The LEFT JOIN keeps payees that have no work status row for the year. Their WorkStatus
        ' comes back as DBNull and column 17 shows blank. FY is matched on the first four
        ' characters of the organisation's financial year text, which is the starting year.
        StrSql = "Select A.*,B.WorkStatus From [DeducteeInfo] A LEFT JOIN (Select WorkStatus,DeducteeID From [Work Status Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
        ' The two ids are written into the SQL text as plain numbers. The statement has no ORDER
        ' BY yet, so cases 0 and 1 can append their own conditions and sort order. Case 2 replaces
        ' it, and the value 3 and value 4 layouts build their own queries.
        StrSql = StrSql & " And Fy='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "') B On A.DeducteeID=B.DeducteeID Where A.DeductorId=" & intDeductorId.ToString
        ' CInt turns ChildTag into the number that picks the report. A value it cannot convert
        ' raises an error, which the handler at L1 logs.
        Select Case CInt(ChildTag)
            ' The group list shows every payee whose group is not blank, with one heading row for
            ' each distinct group name.
            Case 0 ' Group Filter
                ' SQL Server ignores trailing spaces when comparing strings, so <>' ' also drops
                ' empty-string groups, not only a single space.
                StrSql = StrSql & " And A.[Group] Is Not Null And A.[Group] <>' ' Order By A.[Group],A.Name"
                ' With ReportHeader True, the payee loop below inserts a heading row each time the
                ' group changes from one record to the next.
                ReportHeader = True
                ' FilterType 0 makes the loop read the Group column, both for the heading test and
                ' when it records the previous key.
                FilterType = 0
            Case 1 'City Filter
                ' Only null cities are dropped here, so empty cities still reach the grouping
                ' loop.
                StrSql = StrSql & " And A.City Is Not Null  Order By A.City,A.Name"
                ReportHeader = True 'This Will Show The Report Header
                FilterType = 1 'This will determine which data is repeating at every group
            Case 2 ' Work Status Filter
                ' This replaces the query above with an inner join, so only payees with a work
                ' status row for that year are listed. The year comes from the shared
                ' strFinancialYear field, not the organisation combo, so it is whatever was last
                ' stored there.
                StrSql = "Select A.* ,B.WorkStatus,B.Fy From [DeducteeInfo] A ,[Work Status Info] B Where " _
                    & " A.DeducteeID=B.DeducteeID And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                    & " ANd  A.DeductorId=" & intDeductorId.ToString _
                    & " And B.Fy='" & Strings.Left(strFinancialYear, 4) _
                    & "' And  B.WorkStatus Is Not Null And B.WorkStatus <> ' ' Order By B.WorkStatus,A.Name"
                ' Heading rows are turned on as for the other two lists. FilterType 2 makes the
                ' loop key on WorkStatus, which here always comes from the inner join and is never
                ' null.
                ReportHeader = True
                FilterType = 2 ' This will determine which Filter.
            Case 3 'Financial Year Filter
                ' Column 0 is shown because, in the all-years layout, each transaction row carries
                ' its own payee's name there. Its Tag is set to the text Visible at the same
                ' moment, so the two stay in step.
                sprReport_Sheet1.Columns(0).Visible = True : sprReport_Sheet1.Columns(0).Tag = "Visible"
                ' Only years that have transactions for this assessee are listed, because they are
                ' taken from the transaction table itself.
                StrSql = "Select Distinct FY From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                    & " FY Is Not Null And FY <> ' ' Order By FY"
                ' CheckDatabaseConnection is called before every query this method runs on
                ' cnTpForms, including each query inside the loops.
                CheckDatabaseConnection()
                ' The year list is read into a DataSet, not through the shared reader. So nothing
                ' stays open on cnTpForms while the readers for each year are opened inside the
                ' loop.
                sqlAdap = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                ' FY is compared and sorted as text, and four-digit years still come out in
                ' numeric order.
                sqlAdap.Fill(dsDetail, "FY")
                ' Output starts at row 0 of the cleared sheet. RowNo then runs on through every
                ' year, so each year's block follows directly after the one before it.
                RowNo = 0
                ' Every financial year gets its heading row, even when the chosen period layout
                ' writes nothing under it. For any cboPeriod index outside -1 to 2, only these
                ' headings appear.
                For i = 0 To dsDetail.Tables(0).Rows.Count - 1
                    '--- Code to Retrieve the FY Wise Data
                    'Code to Add the Header Part
                    RowNo = RowNo
                    ' Growing whenever RowNo reaches the last row leaves a spare row after it,
                    ' which the unchecked steps further down rely on.
                    If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                    ' The whole FY value goes through Convert.ToInt32, so the FY column must hold
                    ' only the digits of the start year. A stored start year N shows as "F.Y.N-M"
                    ' where M is N+1. Any other text raises an error and jumps to L1.
                    sprReport_Sheet1.Cells(RowNo, 0).Text = "F.Y." & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) & "-" & (Convert.ToInt32(dsDetail.Tables(0).Rows(i).Item(0)) + 1).ToString
                    ' The year heading's span is set to one more than the column count. That is
                    ' wider than the month and quarter headings, which span ColumnCount - 1
                    ' columns.
                    sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount + 1
                    ' The AliceBlue fill marks year headings apart from the month and quarter
                    ' headings, which carry the double border instead.
                    sprReport_Sheet1.Cells(RowNo, 0).BackColor = Color.AliceBlue
                    ' Year headings are 10-point bold, one point larger than the 9-point month and
                    ' quarter headings of this layout.
                    sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    sprReport_Sheet1.Cells(RowNo, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    ' Step past the year heading. The first month, quarter or transaction row of
                    ' that year goes on the next row.
                    RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                    ' cboPeriod is read inside the year loop, and the same index picks the layout
                    ' for each year in turn.
                    Select Case cboPeriod.SelectedIndex
                        Case -1, 0
                            ' ReportHeaderPanelSetting gets the same title on every pass of the
                            ' year loop, whichever year is being written.
                            ReportHeaderPanelSetting("Monthly Transaction Details For all F.Y.")
                            'Code to Retrieve the Data Based on F.Y. ----------
                            StrSql = "Select Distinct Month(DeductionDate) From [TDS Other Than Salary Computation Details] Where " _
                           & " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) & "' And " _
                           & " DeductionDate Is Not Null Order By Month(DeductionDate)"
                            ' ds is reused for every financial year, and Fill adds rows to an
                            ' existing table of the same name. Clearing it keeps one year's months
                            ' from piling onto the next year's.
                            ds.Clear()
                            ' The month list for this year is fetched before any of its months are
                            ' written.
                            CheckDatabaseConnection()
                            sqlAdap = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            ' The table is named MonthList, but the loop reads it as Tables(0),
                            ' the only table ever added to ds.
                            sqlAdap.Fill(ds, "MonthList")
                            ' Months come from Month(DeductionDate) sorted 1 to 12, so January to
                            ' March print before April within a financial year.
                            For j = 0 To ds.Tables(0).Rows.Count - 1
                                ' MonthName with False gives the full month name in the current
                                ' culture, and UCase capitalises it. So under English settings,
                                ' month number 4 shows as APRIL.
                                sprReport_Sheet1.Cells(RowNo, 0).Text = UCase(MonthName(ds.Tables(0).Rows(j).Item(0), False))
                                ' Starting at column 0, a span of ColumnCount - 1 covers every
                                ' column except the last one.
                                sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                ' The double border together with the 9-point bold font marks this
                                ' row as a month heading, not a transaction.
                                sprReport_Sheet1.Cells(RowNo, 0).Border = MyComplexBorder
                                sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                ' Step below the month heading before that month's transactions
                                ' are written.
                                RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                ' Each month gets its own query. Its Month(DeductionDate)
                                ' condition also excludes rows whose DeductionDate is null, so
                                ' those rows never appear in the monthly layout.
                                StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                     & " FY='" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) & "' And Month(DeductionDate)=" & ds.Tables(0).Rows(j).Item(0).ToString & " Order By DeducteeName"
                                CheckDatabaseConnection()
                                ' The command is kept in the shared sqlCmdTPForms field and its
                                ' reader in the shared sqlReaderTPForms field. L0 reads that same
                                ' reader if an error cuts the loop short.
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                ' A CommandTimeout of 0 lets the query run with no time limit.
                                sqlCmdTPForms.CommandTimeout = 0
                                ' The reader stays open on cnTpForms until the Close below, so no
                                ' other query may run on that connection in between.
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                If sqlReaderTPForms.HasRows Then
                                    RowNo = RowNo
                                    While sqlReaderTPForms.Read
                                        ' The check runs before each write, so a long month always
                                        ' has a row to write into.
                                        If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                        ' IIf returns an Object, and assigning it to Text turns it
                                        ' into a string. A null name shows as blank.
                                        sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                        ' Payment and deduction dates reach the cell through VB's
                                        ' default conversion of the reader value to text.
                                        sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                        sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                        ' Amount columns show 0 for a null value, while name, date
                                        ' and rate columns show blank.
                                        sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                        ' A null RateChangedStatus counts as 0 and shows the
                                        ' regular TDSRate; only a value of exactly 1 switches to
                                        ' ChangedRate. IIf evaluates both branches every time, so
                                        ' neither branch may hold an expression that fails on
                                        ' DBNull.
                                        If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                            ' When RateChangedStatus is 1, column 4 shows
                                            ' ChangedRate, and a null ChangedRate shows as blank.
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                        Else
                                            ' Otherwise the standard TDSRate goes in the same
                                            ' column, so each row shows one rate and never both.
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                        End If
                                        ' Tax, surcharge and EC go into columns 5 to 7 exactly as
                                        ' stored, with 0 in place of a null.
                                        sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                        sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                        sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                        ' Column 8 shows the stored TotalTDS value. The method
                                        ' does not add columns 5 to 7 itself, so a row whose parts
                                        ' and total disagree in the data shows both as they are.
                                        sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                        ' Step past the written row and grow the sheet, so the
                                        ' next transaction or heading has a row waiting.
                                        RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    End While
                                End If
                                ' The reader must be closed before the next month's query opens
                                ' another one on the same connection.
                                sqlReaderTPForms.Close()
                                ' The command and query text are released after each month, and
                                ' the next month builds new ones.
                                sqlCmdTPForms = Nothing
                                StrSql = Nothing
                            Next
                        ' The quarterly layout writes up to four quarter blocks under each year
                        ' heading.
                        Case 1
                            ReportHeaderPanelSetting("Quarterly Transaction Details for all F.Y.")
                            'Code to Declare the Quearter Dates
                            strQuarter1 = "01/04/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) : strQuarter2 = "30/06/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4)
                            strQuarter21 = "01/07/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) : strQuarter22 = "30/09/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4)
                            strQuarter31 = "01/10/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) : strQuarter32 = "31/12/" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4)
                            ' For quarter 4, those four characters are converted to a number and
                            ' one is added. So start year N gives 1 January to 31 March of N+1.
                            ' Text that is not a whole number raises an error, which goes to L1.
                            strQuarter41 = "01/01/" & (Convert.ToInt32(Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4)) + 1).ToString : strQuarter42 = "31/03/" & (Convert.ToInt32(Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4)) + 1).ToString
                            ' GroupPAN is reused here as the quarter index, 0 to 3.
                            For GroupPAN = 0 To 3
                                ' The query is rebuilt from scratch for each quarter. The assessee
                                ' and FY conditions are the same in all four.
                                StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                               & " FY='" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) & "' "
                                ' GroupPAN picks both the date range and the label of the heading
                                ' row.
                                Select Case GroupPAN
                                    Case 0
                                        ' Each quarter query keeps the FY condition as well, so
                                        ' rows must be both filed under that year and dated inside
                                        ' the quarter.
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(strQuarter1), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter2), "MM/dd/yyyy") & "'"
                                        ' The label is stored now but written only if the query
                                        ' returns rows.
                                        strGroup = "Quarter 1"
                                    Case 1
                                        ' DateValue reads the day/month/year text using the
                                        ' current culture's date order. So the bounds mean the
                                        ' days shown only where the culture puts the day first.
                                        ' Format then rewrites each bound month first for the SQL
                                        ' literal.
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(strQuarter21), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter22), "MM/dd/yyyy") & "'"
                                        strGroup = "Quarter 2"
                                    Case 2
                                        ' Both bounds are inclusive and carry no time. If
                                        ' DeductionDate stores a time part, a deduction later than
                                        ' midnight on 31 December falls outside quarter 3.
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(strQuarter31), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter32), "MM/dd/yyyy") & "'"
                                        strGroup = "Quarter 3"
                                    Case 3
                                        ' Quarter 4 runs from 1 January to 31 March of the year
                                        ' after the start year.
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(strQuarter41), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter42), "MM/dd/yyyy") & "'"
                                        strGroup = "Quarter 4"
                                End Select
                                ' ORDER BY goes on last so that it follows every condition in the
                                ' SQL text.
                                StrSql = StrSql & " Order By DeducteeName"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                ' As in the monthly path, this reader must be closed before the
                                ' next quarter's query runs.
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                ' The quarter header is written only when the quarter has rows, so
                                ' empty quarters leave no trace in the sheet.
                                If sqlReaderTPForms.HasRows Then
                                    ' The heading row shows the stored label, for example Quarter
                                    ' 2 when GroupPAN is 1.
                                    sprReport_Sheet1.Cells(RowNo, 0).Text = strGroup
                                    sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                    sprReport_Sheet1.Cells(RowNo, 0).Border = MyComplexBorder
                                    sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    ' Step below the quarter heading so the first transaction row
                                    ' goes directly beneath it.
                                    RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    ' Growth is checked after each row is written, not before. The
                                    ' first row uses the spare row left after the heading.
                                    While sqlReaderTPForms.Read
                                        sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                        sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                        sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                        sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                        If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                        Else
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                        End If
                                        sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                        sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                        sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                        sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                        RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    End While
                                End If
                                ' The reader is closed whether or not the quarter had rows, before
                                ' the next quarter's query opens another one.
                                sqlReaderTPForms.Close()
                                sqlCmdTPForms = Nothing
                                StrSql = Nothing
                            Next
                        ' The annual layout writes every transaction of the year straight under
                        ' its year heading.
                        Case 2
                            ReportHeaderPanelSetting("Annually Transaction Details For all F.Y.")
                            ' This query has no date condition, so it also returns the year's rows
                            ' whose DeductionDate is null. The monthly and quarterly layouts leave
                            ' those rows out.
                            StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                           & " FY='" & Strings.Left(dsDetail.Tables(0).Rows(i).Item(0), 4) & "' Order By DeducteeName"
                            CheckDatabaseConnection()
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                            ' The annual layout adds no sub-heading, so the rows follow the
                            ' financial year heading directly, sorted by payee name.
                            If sqlReaderTPForms.HasRows Then
                                While sqlReaderTPForms.Read
                                    sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                    sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                    sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                    sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                    If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                        sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                    Else
                                        sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                    End If
                                    sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                    sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                    sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                    sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                    RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                End While
                            End If
                            ' Closing here frees cnTpForms before the next year's queries run.
                            sqlReaderTPForms.Close()
                            sqlCmdTPForms = Nothing
                            StrSql = Nothing
                    End Select
                Next
                ' Returning here skips the column width fit and CustomizeReportStructure below.
                ' The single-year paths return the same way.
                Exit Sub
            ' Value 4 reports a single financial year, chosen in cboYear, in the layout chosen in
            ' cboPeriod.
            Case 4
                ' With no year selected, the sheet stays as the 50 blank rows made above.
                If cboYear.SelectedIndex = -1 Then Exit Sub
                ' strFinancialYear is a shared field, so storing the year here also sets the year
                ' that the work status list reads.
                strFinancialYear = cboYear.Text
                'Code to Declare the Quearter Dates
                strQuarter1 = "01/04/" & Strings.Left(strFinancialYear, 4) : strQuarter2 = "30/06/" & Strings.Left(strFinancialYear, 4)
                ' Quarters 1 to 3 take their year from the first four characters of the year text.
                strQuarter21 = "01/07/" & Strings.Left(strFinancialYear, 4) : strQuarter22 = "30/09/" & Strings.Left(strFinancialYear, 4)
                strQuarter31 = "01/10/" & Strings.Left(strFinancialYear, 4) : strQuarter32 = "31/12/" & Strings.Left(strFinancialYear, 4)
                ' Quarter 4 takes its year from the last four characters of the year text, while
                ' the all-years layout adds one to the start year. So cboYear text must end with
                ' the full four-digit closing year.
                strQuarter41 = "01/01/" & Strings.Right(strFinancialYear, 4) : strQuarter42 = "31/03/" & Strings.Right(strFinancialYear, 4)
                ' Index -1 or 0 means all payees, with the name column shown. Any other index
                ' reports one payee.
                Select Case cboEmp_Ded_Purchaser.SelectedIndex
                    Case -1, 0
                        ' Column 0 is shown for the same reason as in the all-years layout: rows
                        ' from different payees carry their names there.
                        sprReport_Sheet1.Columns(0).Visible = True : sprReport_Sheet1.Columns(0).Tag = "Visible"
                        Select Case cboPeriod.SelectedIndex
                            Case -1, 0
                                ' The title ends with the year text exactly as it appears in
                                ' cboYear.
                                ReportHeaderPanelSetting("Monthly Transactions For F.Y. - " & cboYear.Text)
                                ' In this all-payee path, strListOfMonth is only reset. Nothing
                                ' later in the path reads it.
                                strListOfMonth = "" 'To store List of Month
                                ' This month list is sorted by month number, so the month headings
                                ' run from January to December within the year.
                                StrSql = "Select Distinct Month(DeductionDate) From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                            & " FY='" & Strings.Left(strFinancialYear, 4) & "' And DeductionDate Is Not Null Order By Month(DeductionDate)"
                                CheckDatabaseConnection()
                                sqlAdap = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                ' ds is still empty at this point, because value 3 returns before
                                ' value 4 is reached. So this Fill needs no Clear first.
                                sqlAdap.Fill(ds, "MonthList")
                                ' Rows start at the top, and each month heading is followed by
                                ' that month's rows sorted by payee name.
                                RowNo = 0
                                ' Each listed month produces one heading row followed by its block
                                ' of transactions.
                                For i = 0 To ds.Tables(0).Rows.Count - 1
                                    RowNo = RowNo
                                    If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    ' As in the all-years layout, the month number becomes an
                                    ' upper-case month name in the current culture.
                                    sprReport_Sheet1.Cells(RowNo, 0).Text = UCase(MonthName(ds.Tables(0).Rows(i).Item(0), False))
                                    sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                    ' These month headings are 10-point bold, one point larger
                                    ' than the month headings of the all-years layout.
                                    sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    sprReport_Sheet1.Cells(RowNo, 0).Border = MyComplexBorder
                                    RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    ' Each month's query repeats the assessee and year conditions
                                    ' and adds the month number. The rows are sorted by payee
                                    ' name.
                                    StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                    & " FY='" & Strings.Left(strFinancialYear, 4) & "' And Month(DeductionDate)=" & ds.Tables(0).Rows(i).Item(0).ToString & " Order By  DeducteeName"
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    ' The reader holds cnTpForms until the Close after the loop.
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                    If sqlReaderTPForms.HasRows Then
                                        While sqlReaderTPForms.Read
                                            ' Growth is checked before each row is written as well
                                            ' as after, so a long month cannot run past the sheet.
                                            If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                            sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                            sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                            sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                            sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                            If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                                sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                            Else
                                                sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                            End If
                                            sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                            sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                            sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                            sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                            RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                        End While
                                    End If
                                    ' Closing before the next month's ExecuteReader keeps only one
                                    ' reader open on cnTpForms at a time.
                                    sqlReaderTPForms.Close()
                                    StrSql = Nothing
                                    sqlCmdTPForms = Nothing
                                Next
                                Exit Sub
                            Case 1
                                ReportHeaderPanelSetting("Quarterly Transactions For F.Y. - " & cboYear.Text)
                                ' Quarters are written from the top of the sheet, and RowNo
                                ' carries on from one quarter to the next.
                                RowNo = 0
                                For GroupPAN = 0 To 3
                                    ' Each quarter query starts from the assessee and year
                                    ' conditions, and the Select below adds the date range.
                                    StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                      & " FY='" & Strings.Left(strFinancialYear, 4) & "'"
                                    Select Case GroupPAN
                                        Case 0
                                            strGroup = "Quarter 1"
                                            StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(strQuarter1), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter2), "MM/dd/yyyy") & "'"
                                        Case 1
                                            strGroup = "Quarter 2"
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter21), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter22), "MM/dd/yyyy") & "'"
                                        Case 2
                                            strGroup = "Quarter 3"
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter31), "MM/dd/yyyy") & "' And DeductionDate <='" & Format(DateValue(strQuarter32), "MM/dd/yyyy") & "'"
                                        Case 3
                                            strGroup = "Quarter 4"
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter41), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter42), "MM/dd/yyyy") & "'"
                                    End Select
                                    StrSql = StrSql & " Order By DeducteeName"
                                    ' Every quarter index from 0 to 3 builds a query above, so
                                    ' this test passes on each pass of the loop.
                                    If StrSql <> Nothing Then
                                        'Code to Add the Header Part
                                        CheckDatabaseConnection()
                                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                        sqlCmdTPForms.CommandTimeout = 0
                                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                        ' An empty quarter writes nothing and leaves RowNo where
                                        ' it was, so the next quarter's heading takes the same
                                        ' row.
                                        If sqlReaderTPForms.HasRows Then
                                            RowNo = RowNo
                                            ' The label comes from the Select above, for example
                                            ' Quarter 4 when GroupPAN is 3.
                                            sprReport_Sheet1.Cells(RowNo, 0).Text = strGroup
                                            sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(RowNo, 0).Border = MyComplexBorder
                                            sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                            ' There is no growth check here because the check
                                            ' after the previous row left a spare row, so this
                                            ' step still points inside the sheet.
                                            RowNo += 1
                                            'Code to Add Group Header
                                            While sqlReaderTPForms.Read
                                                If GroupPAN >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                                sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                                sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                                sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                                sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                                If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                                    sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                                Else
                                                    sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                                End If
                                                sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                                sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                                sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                                sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                                ' The check after each row keeps one spare row ready
                                                ' for the next transaction or the next quarter
                                                ' heading.
                                                RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                            End While
                                        End If
                                        ' The reader is closed after every quarter, whether or not
                                        ' it had rows.
                                        sqlReaderTPForms.Close()
                                        StrSql = Nothing
                                        sqlCmdTPForms = Nothing
                                    End If
                                Next
                                Exit Sub
                            Case 2
                                ' The annual title for all payees carries the year text from
                                ' cboYear.
                                ReportHeaderPanelSetting("Annually Transactions for F.Y. - " & cboYear.Text)
                                ' This annual query for all payees has no date condition, so it
                                ' also lists the year's rows whose DeductionDate is null.
                                StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                            & " FY='" & Strings.Left(strFinancialYear, 4) & "' Order By DeducteeName"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                If sqlReaderTPForms.HasRows Then
                                    ' RowNo is reset only when rows exist; otherwise the sheet
                                    ' stays blank.
                                    RowNo = 0
                                    ' The first write goes to row 0 of the 50 blank rows, and
                                    ' growth is handled after each row.
                                    While sqlReaderTPForms.Read
                                        sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeducteeName")) = True, "", sqlReaderTPForms.Item("DeducteeName"))
                                        sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                        sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                        sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                        If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                        Else
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                        End If
                                        sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                        sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                        sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                        sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                        RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    End While
                                End If
                                ' The reader is closed before returning, so L0 has nothing left to
                                ' close.
                                sqlReaderTPForms.Close()
                                sqlCmdTPForms = Nothing
                                StrSql = Nothing
                                Exit Sub
                            Case Else
                                ' Any other cboPeriod index ends here, leaving the 50 blank rows
                                ' with column 0 shown.
                                Exit Sub
                        End Select
                    ' Any other index in cboEmp_Ded_Purchaser reports only the payee chosen there.
                    Case Else
                        ' Rows start at the top of the sheet for every layout of the single payee.
                        RowNo = 0
                        ' The name column is hidden because every row belongs to the chosen payee,
                        ' whose name goes into the header panel. Month and quarter headings are
                        ' placed in column 1 for the same reason.
                        sprReport_Sheet1.Columns(0).Visible = False : sprReport_Sheet1.Columns(0).Tag = "InVisible"
                        ' The single-payee layouts use the same cboPeriod indexes as the all-payee
                        ' ones, and write from column 1 onward.
                        Select Case cboPeriod.SelectedIndex
                            Case -1, 0
                                ' The title names the chosen payee and the year, as both appear in
                                ' their combos.
                                ReportHeaderPanelSetting("Monthly Transaction For " & cboEmp_Ded_Purchaser.Text & " of F.Y." & cboYear.Text)
                                strListOfMonth = "" 'To store List of Month
                                ' The payee filter uses the combo's SelectedIndex as the
                                ' DeducteeID, so choosing index 3 queries DeducteeID=3. The
                                ' combo's item order must match the ids for the right payee to
                                ' appear. This month list has no ORDER BY, so its months come in
                                ' whatever order the server returns them.
                                StrSql = "Select Distinct Month(DeductionDate) From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                            & " DeducteeID=" & cboEmp_Ded_Purchaser.SelectedIndex.ToString & " And FY='" & Strings.Left(strFinancialYear, 4) & "' And DeductionDate Is Not Null "
                                ' Clear removes any rows already in dsDetail before the month list
                                ' is filled into it.
                                dsDetail.Clear()
                                CheckDatabaseConnection()
                                sqlAdap = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                sqlAdap.Fill(dsDetail, "MonthCollection")
                                ' For months 4 and 5, the loop builds the text "4,5". For an empty
                                ' list it stays empty.
                                For i = 0 To dsDetail.Tables(0).Rows.Count - 1
                                    ' strListOfMonth is only tested for emptiness. It stays empty
                                    ' when the payee has no dated deduction in the year, and then
                                    ' a message is shown and the blank sheet is kept.
                                    If strListOfMonth = "" Then
                                        strListOfMonth = dsDetail.Tables(0).Rows(i).Item(0).ToString
                                    Else
                                        strListOfMonth = strListOfMonth & "," & dsDetail.Tables(0).Rows(i).Item(0).ToString
                                    End If
                                Next
                                ' Only the query text and command fields are released here. No
                                ' reader was opened, because the month list came through the
                                ' adapter.
                                StrSql = Nothing : sqlCmdTPForms = Nothing
                                If strListOfMonth = "" Then
                                    ' This is the only path in the method that shows a message
                                    ' when there is nothing to report.
                                    MsgBox("No Records found.", MsgBoxStyle.Information)
                                    Exit Sub
                                End If
                                RowNo = 0
                                ' Months are listed in the order the month query returned them,
                                ' one heading and block for each.
                                For i = 0 To dsDetail.Tables(0).Rows.Count - 1
                                    RowNo = RowNo
                                    If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    ' The heading spans from column 1 across the rest of the
                                    ' visible columns.
                                    sprReport_Sheet1.Cells(RowNo, 1).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                    ' The upper-case month name goes in column 1, because column 0
                                    ' is hidden in the single-payee layouts.
                                    sprReport_Sheet1.Cells(RowNo, 1).Text = UCase(MonthName(dsDetail.Tables(0).Rows(i).Item(0), False))
                                    sprReport_Sheet1.Cells(RowNo, 1).Border = MyComplexBorder
                                    sprReport_Sheet1.Cells(RowNo, 1).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    RowNo += 1
                                    ' Growth is checked again after the heading, so the first
                                    ' transaction row exists before the reader runs.
                                    If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    ' The payee's rows for the month come back with no ORDER BY,
                                    ' so their order is the server's.
                                    StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                           & " DeducteeID=" & cboEmp_Ded_Purchaser.SelectedIndex.ToString & " And FY='" & Strings.Left(strFinancialYear, 4) & "' And " _
                                           & " Month(DeductionDate) =" & dsDetail.Tables(0).Rows(i).Item(0).ToString
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                    If sqlReaderTPForms.HasRows Then
                                        ' Writing starts at the row made ready by the check after
                                        ' the heading. Column 0 is left untouched because it is
                                        ' hidden.
                                        While sqlReaderTPForms.Read
                                            ' The payment date goes in column 1, the same column
                                            ' the month heading used just above.
                                            sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                            sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                            sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                            If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                                sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                            Else
                                                sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                            End If
                                            sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                            sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                            sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                            sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                            RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                        End While
                                    End If
                                    ' Closing here, before the next month's query, keeps one
                                    ' reader open at a time.
                                    sqlReaderTPForms.Close()
                                    StrSql = Nothing : sqlCmdTPForms = Nothing
                                Next
                                Exit Sub
                            Case 1
                                ' The title names the payee and the year as both appear in their
                                ' combos.
                                ReportHeaderPanelSetting("Quarterly Transactions for - " & cboEmp_Ded_Purchaser.Text & " of F.Y. - " & cboYear.Text)
                                RowNo = 0
                                ' Four quarter queries run for the payee, each with its own date
                                ' range and its own label.
                                For GroupPAN = 0 To 3
                                    ' Each quarter query filters on the assessee, the payee id
                                    ' taken from SelectedIndex, and the start year.
                                    StrSql = "Select * From [TDS Other Than Salary Computation Details] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                    & " DeducteeID=" & cboEmp_Ded_Purchaser.SelectedIndex.ToString & " And  FY='" & Strings.Left(strFinancialYear, 4) & "'"
                                    Select Case GroupPAN
                                        Case 0
                                            ' Single-payee rows are ordered by deduction date,
                                            ' since the name is the same on every row.
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter1), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter2), "MM/dd/yyyy") & "' Order By DeductionDate"
                                            strGroup = "Quarter 1"
                                        Case 1
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter21), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter22), "MM/dd/yyyy") & "' Order By DeductionDate"
                                            strGroup = "Quarter 2"
                                        Case 2
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter31), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter32), "MM/dd/yyyy") & "' Order By DeductionDate"
                                            strGroup = "Quarter 3"
                                        Case 3
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(strQuarter41), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(strQuarter42), "MM/dd/yyyy") & "' Order BY DeductionDate"
                                            strGroup = "Quarter 4"
                                        Case Else
                                            StrSql = Nothing
                                    End Select
                                    ' Only a quarter with a query built above is run against the
                                    ' database.
                                    If StrSql <> Nothing Then
                                        CheckDatabaseConnection()
                                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                        sqlCmdTPForms.CommandTimeout = 0
                                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                        ' The quarter heading is written only when the quarter has
                                        ' rows for this payee.
                                        If sqlReaderTPForms.HasRows Then
                                            'Code to Add the Header Part
                                            RowNo = RowNo
                                            ' Unlike the quarter headings of the all-payee
                                            ' layouts, growth is checked here before the heading
                                            ' is written.
                                            If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                            ' The heading spans from column 1 across the remaining
                                            ' columns, because column 0 is hidden.
                                            sprReport_Sheet1.Cells(RowNo, 1).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                                            ' Left alignment is set explicitly for these
                                            ' single-payee quarter headings.
                                            sprReport_Sheet1.Cells(RowNo, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                                            sprReport_Sheet1.Cells(RowNo, 1).Text = strGroup
                                            sprReport_Sheet1.Cells(RowNo, 1).Border = MyComplexBorder
                                            sprReport_Sheet1.Cells(RowNo, 1).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                            RowNo += 1
                                            ' Growth is checked after the heading, so the first
                                            ' transaction row of the quarter exists.
                                            If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                            ' Each transaction fills columns 1 to 8, and the
                                            ' hidden name column is skipped.
                                            While sqlReaderTPForms.Read
                                                sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                                sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                                sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                                If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                                    sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                                Else
                                                    sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                                End If
                                                sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                                sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                                sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                                sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                                RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                            End While
                                        End If
                                        ' The reader, query text and command are released before
                                        ' the next quarter's query is built.
                                        sqlReaderTPForms.Close() : StrSql = Nothing : sqlCmdTPForms = Nothing
                                    End If
                                Next
                                Exit Sub
                            Case 2
                                ' The annual title names the payee and the year.
                                ReportHeaderPanelSetting("Anually Transaction for - " & cboEmp_Ded_Purchaser.Text & " of F.Y. - " & cboYear.Text)
                                StrSql = "Select * From [TDS Other Than Salary Computation Details] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                                    & " DeducteeID=" & cboEmp_Ded_Purchaser.SelectedIndex.ToString & " And  FY='" & Strings.Left(strFinancialYear, 4) & "' Order By DeductionDate"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                If sqlReaderTPForms.HasRows Then
                                    ' RowNo is already 0 from the start of this branch, and it is
                                    ' set to 0 again here.
                                    RowNo = 0
                                    While sqlReaderTPForms.Read
                                        sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PaymentDate")) = True, "", sqlReaderTPForms.Item("PaymentDate"))
                                        sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                                        sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtPaidCredited")) = True, 0, sqlReaderTPForms.Item("AmtPaidCredited"))
                                        If IIf(IsDBNull(sqlReaderTPForms.Item("RateChangedStatus")) = True, 0, sqlReaderTPForms.Item("RateChangedStatus")) = 1 Then
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChangedRate")) = True, "", sqlReaderTPForms.Item("ChangedRate"))
                                        Else
                                            sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSRate")) = True, "", sqlReaderTPForms.Item("TDSRate"))
                                        End If
                                        sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                                        sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                                        sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                                        sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                                        RowNo += 1 : If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                                    End While
                                End If
                                ' The reader is closed before returning, so L0 has nothing left to
                                ' close.
                                sqlReaderTPForms.Close()
                                sqlCmdTPForms = Nothing : StrSql = Nothing
                                Exit Sub
                        End Select
                End Select
            Case Else
                StrSql = Nothing
        End Select
        ' In VB a string compared with Nothing also equals an empty string, so neither an unset
        ' nor an empty query is run. ChildTag values other than 0 to 2 leave the grid blank, and
        ' only the width fit and CustomizeReportStructure follow.
        If StrSql <> Nothing Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With no rows, nothing is written and the blank rows stay as they are.
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    If RowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount += 1
                    ' The grouping key is read from the column that FilterType names.
                    Select Case FilterType
                        Case 0
                            ' Assigning DBNull to a String raises an error, so the Is Not Null
                            ' conditions in the group, city and work status queries are what keep
                            ' these assignments from failing.
                            strTemp = sqlReaderTPForms.Item("Group")
                        Case 1
                            strTemp = sqlReaderTPForms.Item("City")
                        Case 2
                            strTemp = sqlReaderTPForms.Item("WorkStatus")
                        Case 3
                            strTemp = sqlReaderTPForms.Item("FY")
                        Case 4
                            strTemp = MonthName(sqlReaderTPForms.Item("TransactionMonth"), True)
                    End Select
                    ' A header row is written only when the grouping key differs from the previous
                    ' record's key. Keys that differ only in letter case share one header. Every
                    ' ORDER BY feeding this loop must therefore sort by the grouping column first,
                    ' or one group is split under repeated headers.
                    If UCase(strGroup) <> UCase(strTemp) And ReportHeader = True Then
                        ' The group heading takes a row of its own, spanning from column 0 across
                        ' all but the last column.
                        sprReport_Sheet1.Cells(RowNo, 0).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                        ' The key is shown as stored, in its own letter case, even though the test
                        ' above ignores case.
                        sprReport_Sheet1.Cells(RowNo, 0).Text = strTemp
                        sprReport_Sheet1.Cells(RowNo, 0).Border = MyComplexBorder
                        sprReport_Sheet1.Cells(RowNo, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Cells(RowNo, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprReport_Sheet1.Cells(RowNo, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        ' The record is then written on the row after its heading.
                        RowNo += 1
                    End If
                    ' strGroup is updated after the header test, so the next record is compared
                    ' with this record's key.
                    Select Case FilterType
                        Case 0
                            strGroup = sqlReaderTPForms.Item("Group")
                        Case 1
                            strGroup = sqlReaderTPForms.Item("City")
                        Case 2
                            strGroup = sqlReaderTPForms.Item("WorkStatus")
                    End Select
                    'Code to Assign Value in the Cell
                    sprReport_Sheet1.Cells(RowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PAN")) = True, "", sqlReaderTPForms.Item("PAN"))
                    ' The name goes in column 0 and the PAN in column 1, ahead of the status,
                    ' contact and address columns.
                    sprReport_Sheet1.Cells(RowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")) = True, "", sqlReaderTPForms.Item("Name"))
                    sprReport_Sheet1.Cells(RowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Status")) = True, "", sqlReaderTPForms.Item("Status"))
                    sprReport_Sheet1.Cells(RowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ContactPerson")) = True, "", sqlReaderTPForms.Item("ContactPerson"))
                    sprReport_Sheet1.Cells(RowNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ResStatus")) = True, "", sqlReaderTPForms.Item("ResStatus"))
                    ' The group column is filled under every filter, so each row repeats its group
                    ' even inside a group block.
                    sprReport_Sheet1.Cells(RowNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Group")) = True, "", sqlReaderTPForms.Item("Group"))
                    sprReport_Sheet1.Cells(RowNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Ward")) = True, "", sqlReaderTPForms.Item("Ward"))
                    sprReport_Sheet1.Cells(RowNo, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Phone")) = True, "", sqlReaderTPForms.Item("Phone"))
                    sprReport_Sheet1.Cells(RowNo, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("CellNo")) = True, "", sqlReaderTPForms.Item("CellNo"))
                    ' Four address lines fill columns 9 to 12. City, district, state and PIN
                    ' follow in columns 13 to 16.
                    sprReport_Sheet1.Cells(RowNo, 9).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address1")) = True, "", sqlReaderTPForms.Item("Address1"))
                    sprReport_Sheet1.Cells(RowNo, 10).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address2")) = True, "", sqlReaderTPForms.Item("Address2"))
                    sprReport_Sheet1.Cells(RowNo, 11).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address3")) = True, "", sqlReaderTPForms.Item("Address3"))
                    sprReport_Sheet1.Cells(RowNo, 12).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address4")) = True, "", sqlReaderTPForms.Item("Address4"))
                    sprReport_Sheet1.Cells(RowNo, 13).Text = IIf(IsDBNull(sqlReaderTPForms.Item("City")) = True, "", sqlReaderTPForms.Item("City"))
                    sprReport_Sheet1.Cells(RowNo, 14).Text = IIf(IsDBNull(sqlReaderTPForms.Item("District")) = True, "", sqlReaderTPForms.Item("District"))
                    sprReport_Sheet1.Cells(RowNo, 15).Text = IIf(IsDBNull(sqlReaderTPForms.Item("State")) = True, "", sqlReaderTPForms.Item("State"))
                    sprReport_Sheet1.Cells(RowNo, 16).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PIN")) = True, "", sqlReaderTPForms.Item("PIN"))
                    ' This is blank when the LEFT JOIN found no work status for the year.
                    sprReport_Sheet1.Cells(RowNo, 17).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkStatus")) = True, "", sqlReaderTPForms.Item("WorkStatus"))
                    ' No growth check follows this step. The check at the top of the next record
                    ' adds a row when needed.
                    RowNo += 1
                End While
            End If
            sqlReaderTPForms.Close()
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End If
        'Code to Adjust Column Width
        For i = 0 To sprReport_Sheet1.ColumnCount - 1
            ' GetPreferredWidth fits each column to its content, so it has to run after all rows
            ' are written.
            sprReport_Sheet1.Columns(i).Width = sprReport_Sheet1.Columns(i).GetPreferredWidth
        Next
        ' CustomizeReportStructure runs last on this path, once the rows and widths are final.
        CustomizeReportStructure()
' Control reaches L0 both on the normal path and after an error. The shared query and command
' fields are cleared here either way.
L0:     StrSql = Nothing : sqlCmdTPForms = Nothing
        ' The reader is Nothing when no query has run yet. Close on a reader that is already
        ' closed does nothing, so the normal path can fall through here after closing it above.
        If sqlReaderTPForms Is Nothing Then Exit Sub
        sqlReaderTPForms.Close()
        ' Exit Sub keeps the normal path from running on into the handler at L1.
        Exit Sub
' Err.Description is read before Resume, because Resume clears the Err object. LogError receives
' the message, a label naming where the error came from, and True.
L1:     LogError(Err.Description, "frmMISReport - FilterDeductee", True)
        ' Resume clears the error and continues at L0. A failure part-way through keeps the rows
        ' written so far and skips the width fit and CustomizeReportStructure.
        Resume L0
    End Sub
End Class
