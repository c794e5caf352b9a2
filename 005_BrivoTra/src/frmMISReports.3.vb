' Fills two spread sheets on the MIS reports form from SQL Server, based on the index of the
' selected tree node. The result is either a deductee list grouped by group, city or work status,
' or a transaction listing per financial year broken down by month, quarter or whole year. One
' method builds the SQL text, runs it through the shared command, reader and connection variables,
' and writes rows into the sheets, adding rows as they fill. The deductee views share one fill
' loop at the end that inserts a bold heading row whenever the grouping value changes, while the
' transaction view writes its own rows and returns early. Both sheets are cleared at the start of
' each call, and any error is logged and routed to a cleanup label that closes a reader left open.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports CrystalDecisions.Windows.Forms
Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and shows the report for the selected tree node. reportValue picks the grouping
    ''' column for the shared fill loop, and reportHeadingSet decides whether group heading rows are
    ''' inserted at all. CntRow is the next free row in whichever sheet is being filled and starts
    ''' at 0.
    ''' </summary>
    Private Sub FilterDeductee()
        On Error GoTo ErrHandler
        Dim CurrentQuarter As String
        Dim EndDate As String
        Dim CurRow As Integer
        Dim CurColumn As Integer
        Dim CntRow As Integer
        Dim CntColumn As Integer
        Dim rowValue As String
        Dim CurrentRowValue As String
        Dim reportHeadingSet As Boolean
        Dim reportValue As Integer
        Dim CntRow1 As Integer
        Dim CntRow2 As Integer
        Dim CntCol As Integer
        Dim tmpCtrlName As String
        Dim i As Integer
        Dim FyParam As String

        Dim QStartDate As String
        Dim QEndDate As String
        Dim Q1StartDate As String
        Dim Q1EndDate As String
        Dim Q2StartDate As String
        Dim Q2EndDate As String
        Dim Q3StartDate As String
        Dim Q3EndDate As String
        Dim Q4StartDate As String
        Dim Q4EndDate As String

        ' Border applied to every heading row written below, in both sheets.
        Dim b As New ComplexBorder(New ComplexBorderSide(CType(6, ComplexBorderSideStyle)))
        Dim rh As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim cmd As SqlClient.SqlDataAdapter
        ' DsFyList and DsMonthList hold the year and month lists for the transaction view; the
        ' other views never fill them.
        Dim RsFyList As New SqlClient.SqlDataAdapter
        Dim RsMonthList As New SqlClient.SqlDataAdapter
        Dim DsFyList As New DataSet
        Dim DsMonthList As New DataSet

        ' Setting RowCount to 0 first drops every row with its contents and formatting, so the
        ' report starts on 50 blank rows rather than on leftovers from the previous selection.
        sprDeductee_Sheet1.RowCount = 0
        sprDeductee_Sheet1.RowCount = 50

        sprTransactionDetails_Sheet1.RowCount = 0
        sprTransactionDetails_Sheet1.RowCount = 50


        ' The tag is cleared here so that only the transaction view, which sets it to "Visible",
        ' leaves it marked after this call.
        lblReportHeading.Text = ""
        sprTransactionDetails_Sheet1.Columns(0).Tag = ""

        ' The first four characters of the organisation's financial year, e.g. "2010", become the
        ' @Fy value that the deductee queries use for the work status join.
        FyParam = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' Base deductee query: every deductee of the current deductor, with its work status for
        ' the chosen year where one exists. The LEFT JOIN keeps deductees that have no work status
        ' row, leaving WorkStatus null for them. The group and city cases append conditions to it;
        ' case 4 runs it unchanged.
        StrSql = "Select A.*,B.WorkStatus From [DeducteeInfo] A" _
              & " LEFT JOIN" _
              & " (Select WorkStatus,DeducteeID From [Work Status Info]" _
              & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " _
              & " And Fy=@Fy) B" _
              & " On A.DeducteeID=B.DeducteeID" _
              & " Where A.DeductorId=" & intDeductorId.ToString & ""

        Select Case TreeView1.SelectedNode.Index
            Case 0
                ' Rows whose group is null or a single space are left out. Ordering by group then
                ' name keeps all members of a group together, so the fill loop emits one heading
                ' per group.
                StrSql = StrSql & " And A.[Group] Is Not Null And A.[Group] <>' ' "
                lblReportHeading.Text = "Groupwise Deductee List"
                StrSql = StrSql & "Order By A.[Group],A.Name"
                reportHeadingSet = True
                reportValue = 0
            Case 1
                ' Only null cities are excluded here, so deductees whose city text is empty are
                ' still listed.
                StrSql = StrSql & " And A.City Is Not Null " _
                                      & " Order By A.City,A.Name"
                lblReportHeading.Text = "Citywise Deductee List"
                reportHeadingSet = True
                reportValue = 1
            Case 2

                ' Replaces the base query with an inner join, so only deductees that have a
                ' non-blank work status for the year appear, unlike the LEFT JOIN of the other
                ' views.
                StrSql = "Select A.* ,B.WorkStatus,B.Fy From [DeducteeInfo] A ,[Work Status Info] B" _
                       & " Where  A.DeducteeID=B.DeducteeID" _
                       & " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                       & " ANd  A.DeductorId=" & intDeductorId.ToString & "" _
                       & " And B.Fy=@Fy" _
                       & " And  B.WorkStatus Is Not Null And B.WorkStatus <> ' '"
                ' This view takes its year from strFinancialYear rather than from the organisation
                ' index combo, overwriting the @Fy value set earlier.
                FyParam = Strings.Left(strFinancialYear, 4)

                StrSql = StrSql & " Order By B.WorkStatus,A.Name"
                reportHeadingSet = True
                lblReportHeading.Text = "Work Statuswise Deductee List"
                reportValue = 2
            Case 3
                ' Transaction view: fills only the transaction sheet, one block per financial year
                ' that has TDS computation rows for this assessee, in year order.
                sprTransactionDetails_Sheet1.Columns(0).Visible = True
                sprTransactionDetails_Sheet1.Columns(0).Tag = "Visible"
                'Set the heading for FY List
                StrSql = "Select Distinct FY From [TDS Other Than Salary Computation Details] " _
                       & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                       & " And  FY Is Not Null And FY <> ' ' " _
                       & "Order By FY"
                ' Loading the years into a DataSet leaves no reader open on cnTpForms while the
                ' nested queries below open the shared reader for each month or period.
                RsFyList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                RsFyList.Fill(DsFyList, "FY")
                CntRow = 0
                For CurRow = 0 To DsFyList.Tables(0).Rows.Count - 1
                    CntRow = CntRow

                    ' Growth rule used throughout: when the next row is the last one or beyond,
                    ' one row is added so the row about to be written exists, e.g. with 50 rows
                    ' and CntRow 49 the sheet grows to 51.
                    If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                    ' Year heading: the first four characters give the start year, and the whole
                    ' FY value, converted to an integer and incremented, gives the end year, so
                    ' "2010" yields "F.Y.2010-2011". An FY value that does not convert raises an
                    ' error and goes to ErrHandler.
                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = "F.Y." & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4) & "-" & (Convert.ToInt32((DsFyList.Tables(0).Rows(CurRow).Item(0))) + 1).ToString
                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount + 1
                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).BackColor = Color.AliceBlue
                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    CntRow = CntRow + 1



                    If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                    ' cboPeriod picks the breakdown; no selection (-1) is treated the same as the
                    ' first item, monthly.
                    Select Case cboPeriod.SelectedIndex
                        Case -1, 0
                            lblReportHeading.Text = "Monthly Transaction Details For all F.Y."
                            'get list of months for the specific Fy 
                            StrSql = "Select Distinct Month(DeductionDate) From [TDS Other Than Salary Computation Details]" _
                                   & " Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                                   & " And FY='" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4) & "'" _
                                   & " And  DeductionDate Is Not Null" _
                                   & " Order By Month(DeductionDate)"

                            ' Clear empties the DataSet's tables so Fill below does not append
                            ' this year's months to the previous year's list.
                            DsMonthList.Clear()

                            RsMonthList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            RsMonthList.Fill(DsMonthList, "MonthList")

                            ' For each month number present in the year, a bold heading with the
                            ' full month name in upper case is written, e.g. 4 gives "APRIL" under
                            ' an English culture. That month's transactions follow, sorted by
                            ' deductee name.
                            For CntRow1 = 0 To DsMonthList.Tables(0).Rows.Count - 1
                                'Details of transactions for each month 
                                'Header for the months in each financial year

                                sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = UCase(MonthName(DsMonthList.Tables(0).Rows(CntRow1).Item(0), False))
                                sprTransactionDetails_Sheet1.Cells(CntRow, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount - 1
                                sprTransactionDetails_Sheet1.Cells(CntRow, 0).Border = b

                                sprTransactionDetails_Sheet1.Cells(CntRow, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                CntRow = CntRow + 1


                                If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                'Get details of transactions for that month
                                StrSql = "Select * From [TDS Other Than Salary Computation Details]" _
                                      & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                                      & " And  FY='" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4) & "'" _
                                      & " And Month(DeductionDate)=" & DsMonthList.Tables(0).Rows(CntRow1).Item(0).ToString _
                                      & " Order By DeducteeName"
                                ' Each month builds the shared command and opens the reader
                                ' afresh; CommandTimeout 0 lets the query run without a time
                                ' limit.
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                If sqlReaderTPForms.HasRows = True Then
                                    CntRow = CntRow
                                    Do While sqlReaderTPForms.Read
                                        If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                        ' Null text fields become empty strings and null amounts
                                        ' become 0, so every cell of a transaction row gets a
                                        ' value.
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("DeducteeName")) = True, "", sqlReaderTPForms("DeducteeName"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")) = True, "", sqlReaderTPForms("PaymentDate"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")) = True, "", sqlReaderTPForms("DeductionDate"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmtPaidCredited")) = True, 0, sqlReaderTPForms("AmtPaidCredited"))
                                        ' The rate column shows the changed rate when
                                        ' RateChangedStatus is 1 and the standard TDS rate
                                        ' otherwise; a null status counts as 0, i.e. not changed.
                                        If IIf(IsDBNull(sqlReaderTPForms("RateChangedStatus")) = True, 0, sqlReaderTPForms("RateChangedStatus")) = 1 Then
                                            sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ChangedRate")) = True, "", sqlReaderTPForms("ChangedRate"))
                                        Else
                                            sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TDSRate")) = True, "", sqlReaderTPForms("TDSRate"))

                                        End If
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Tax")) = True, 0, sqlReaderTPForms("Tax"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                                        'If EC is null then assign value as 0
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")) = True, 0, sqlReaderTPForms("EC"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")) = True, 0, sqlReaderTPForms("TotalTDS"))
                                        CntRow = CntRow + 1
                                        'Added blank row
                                        If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1

                                    Loop
                                End If
                                ' The reader must be closed before the next month's query opens a
                                ' new one on the same connection.
                                sqlReaderTPForms.Close()
                                sqlCmdTPForms = Nothing
                                StrSql = Nothing

                            Next

                        Case 1
                            lblReportHeading.Text = "Quarterly Transaction Details for all F.Y."
                            '    Get Start dates and End dates of the months  in  a year
                            QStartDate = "01/04/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            QEndDate = "30/06/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            Q1StartDate = "01/07/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            Q1EndDate = "30/09/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            Q2StartDate = "01/10/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            Q2EndDate = "31/12/" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)
                            Q3StartDate = "01/01/" & (Convert.ToInt32(Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)) + 1).ToString
                            Q3EndDate = "31/03/" & (Convert.ToInt32(Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4)) + 1).ToString

                            ' One query per quarter, each limited to the FY start year and to the
                            ' quarter's DeductionDate range; CurrentQuarter carries the label for
                            ' the heading.
                            For CntRow1 = 0 To 3
                                StrSql = "Select * From [TDS Other Than Salary Computation Details]" _
                                   & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                                   & " And  FY='" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4) & "' "

                                Select Case CntRow1
                                    Case 0
                                        ' DateValue parses the day-first text under the current
                                        ' culture, and Format rewrites it as MM/dd/yyyy inside the
                                        ' SQL literal; both bounds are inclusive.
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(QStartDate), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(QEndDate), "MM/dd/yyyy") & "'"
                                        CurrentQuarter = "Quarter 1"
                                    Case 1
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(Q1StartDate), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(Q1EndDate), "MM/dd/yyyy") & "'"
                                        CurrentQuarter = "Quarter 2"
                                    Case 2
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(Q2StartDate), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(Q2EndDate), "MM/dd/yyyy") & "'"
                                        CurrentQuarter = "Quarter 3"
                                    Case 3
                                        StrSql = StrSql & " And DeductionDate >='" & Format(DateValue(Q3StartDate), "MM/dd/yyyy") & "' And DeductionDate<='" & Format(DateValue(Q3EndDate), "MM/dd/yyyy") & "'"
                                        CurrentQuarter = "Quarter 4"
                                End Select


                                StrSql = StrSql & " Order By DeducteeName"
                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                ' A quarter heading is written only when that quarter has rows, so
                                ' empty quarters leave nothing in the sheet.
                                If sqlReaderTPForms.HasRows = True Then
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = CurrentQuarter
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount - 1
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Border = b
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    CntRow = CntRow + 1

                                    If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                    Do While sqlReaderTPForms.Read
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("DeducteeName")) = True, "", sqlReaderTPForms("DeducteeName"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")) = True, "", sqlReaderTPForms("PaymentDate"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")) = True, "", sqlReaderTPForms("DeductionDate"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmtPaidCredited")) = True, 0, sqlReaderTPForms("AmtPaidCredited"))
                                        If IIf(IsDBNull(sqlReaderTPForms("RateChangedStatus")) = True, 0, sqlReaderTPForms("RateChangedStatus")) = 1 Then
                                            sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ChangedRate")) = True, "", sqlReaderTPForms("ChangedRate"))
                                        Else
                                            sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TDSRate")) = True, "", sqlReaderTPForms("TDSRate"))

                                        End If
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Tax")) = True, 0, sqlReaderTPForms("Tax"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                                        'If EC is null then assign value as 0
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")) = True, 0, sqlReaderTPForms("EC"))
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")) = True, 0, sqlReaderTPForms("TotalTDS"))
                                        CntRow = CntRow + 1
                                        'Added blank row
                                        If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1

                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                sqlCmdTPForms = Nothing
                                StrSql = Nothing

                            Next

                        ' The annual breakdown writes all the year's transactions directly under
                        ' the year heading, with no sub-headings.
                        Case 2
                            lblReportHeading.Text = "Annually Transaction Details For all F.Y."
                            StrSql = "Select * From [TDS Other Than Salary Computation Details]" _
                                      & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                                      & " And  FY='" & Strings.Left(DsFyList.Tables(0).Rows(CurRow).Item(0), 4) & "'" _
                                      & " Order By DeducteeName"
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                            If sqlReaderTPForms.HasRows = True Then
                                Do While sqlReaderTPForms.Read
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("DeducteeName")) = True, "", sqlReaderTPForms("DeducteeName"))
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")) = True, "", sqlReaderTPForms("PaymentDate"))
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")) = True, "", sqlReaderTPForms("DeductionDate"))
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmtPaidCredited")) = True, 0, sqlReaderTPForms("AmtPaidCredited"))
                                    If IIf(IsDBNull(sqlReaderTPForms("RateChangedStatus")) = True, 0, sqlReaderTPForms("RateChangedStatus")) = 1 Then
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ChangedRate")) = True, "", sqlReaderTPForms("ChangedRate"))
                                    Else
                                        sprTransactionDetails_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TDSRate")) = True, "", sqlReaderTPForms("TDSRate"))

                                    End If
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Tax")) = True, 0, sqlReaderTPForms("Tax"))
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")) = True, 0, sqlReaderTPForms("Surcharge"))
                                    'If EC is null then assign value as 0
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")) = True, 0, sqlReaderTPForms("EC"))
                                    sprTransactionDetails_Sheet1.Cells(CntRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")) = True, 0, sqlReaderTPForms("TotalTDS"))
                                    CntRow = CntRow + 1
                                    'Added blank row
                                    If CntRow >= sprTransactionDetails_Sheet1.RowCount - 1 Then sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1

                                Loop
                            End If
                            sqlReaderTPForms.Close()
                            sqlCmdTPForms = Nothing
                            StrSql = Nothing
                    End Select

                Next CurRow
                ' Returning here skips the shared deductee fill, the column resizing and the
                ' Function_Exit cleanup. Every reader opened in this view has already been closed
                ' inside its loop.
                Exit Sub
            Case 4

                ' Case 4 does nothing without a selected year. Otherwise it overwrites
                ' strFinancialYear, which case 2 of this method reads on later calls.
                If cboTransactionFY.SelectedIndex = -1 Then Exit Sub
                strFinancialYear = cboTransactionFY.Text
                'Get Start dates and End dates of the months  in  a year
                QStartDate = "01/04/" & Strings.Left(strFinancialYear, 4)
                QEndDate = "30/06/" & Strings.Left(strFinancialYear, 4)
                Q1StartDate = "01/07/" & Strings.Left(strFinancialYear, 4)
                Q1EndDate = "30/09/" & Strings.Left(strFinancialYear, 4)
                Q2StartDate = "01/10/" & Strings.Left(strFinancialYear, 4)
                Q2EndDate = "31/12/" & Strings.Left(strFinancialYear, 4)
                ' The last quarter takes its year from the final four characters of the FY text,
                ' so a value like "2010-2011" gives 01/01/2011.
                Q3StartDate = "01/01/" & Strings.Right(strFinancialYear, 4)
                Q3EndDate = "31/03/" & Strings.Right(strFinancialYear, 4)

            ' Any other node index clears StrSql, which makes the shared fill below do nothing.
            Case Else
                StrSql = Nothing

        End Select


        'Filling the data in spread
        If StrSql <> Nothing Then
            ' Reached by cases 0 to 2 and by case 4. Case 4 leaves the base deductee query in
            ' StrSql with reportValue 0 and reportHeadingSet False, so it lists all deductees
            ' without heading rows.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            ' Every query reaching here is given @Fy, since the work status join in both query
            ' shapes reads it.
            sqlCmdTPForms.Parameters.AddWithValue("@Fy", FyParam)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' The same growth rule also leaves room for both a heading row and the detail
                    ' row. For example, CntRow 49 of 50 grows the sheet to 51, so a heading at 49
                    ' and the deductee at 50 both fit.
                    If CntRow >= sprDeductee_Sheet1.RowCount - 1 Then sprDeductee_Sheet1.RowCount = sprDeductee_Sheet1.RowCount + 1

                    Select Case reportValue
                        Case 0        'GroupWise 
                            rowValue = sqlReaderTPForms("Group")
                        Case 1        'City Wise 
                            rowValue = sqlReaderTPForms("City")
                        Case 2        'WorKStatus Wise 
                            rowValue = sqlReaderTPForms("WorkStatus")
                        Case 3
                            rowValue = sqlReaderTPForms("FY")
                        Case 4 'Transaction Details
                            rowValue = MonthName(sqlReaderTPForms("TransactionMonth"), True)

                    End Select
                    ' A heading row is inserted whenever the grouping value differs, ignoring
                    ' case, from the previous row's. CurrentRowValue starts as Nothing, which
                    ' UCase turns into "", so the first non-empty value always gets a heading.
                    ' Sorting by the grouping column keeps this to one heading per group, e.g.
                    ' groups A, A, B give heading A, two deductees, heading B, one deductee.
                    If UCase(CurrentRowValue) <> UCase(rowValue) And reportHeadingSet = True Then

                        sprDeductee_Sheet1.Cells(CntRow, 0).ColumnSpan = sprDeductee_Sheet1.ColumnCount - 1
                        sprDeductee_Sheet1.Cells(CntRow, 0).Text = rowValue
                        sprDeductee_Sheet1.Cells(CntRow, 0).Border = b
                        sprDeductee_Sheet1.Cells(CntRow, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprDeductee_Sheet1.Cells(CntRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        sprDeductee_Sheet1.Cells(CntRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                        CntRow = CntRow + 1
                    End If
                    ' CurrentRowValue is updated only after the heading check, so the next row is
                    ' compared against this row's group.
                    Select Case reportValue
                        Case 0        'GroupWise 
                            CurrentRowValue = sqlReaderTPForms("Group")
                        Case 1        'City Wise 
                            CurrentRowValue = sqlReaderTPForms("City")
                        Case 2        'WorKStatus Wise 
                            CurrentRowValue = sqlReaderTPForms("WorkStatus")
                    End Select

                    ' Columns 0 to 17 of the deductee sheet hold name, PAN, status, contact,
                    ' residential status, group, ward, phone, cell number, four address lines,
                    ' city, district, state, PIN and work status; nulls show as empty text.
                    sprDeductee_Sheet1.Cells(CntRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PAN")) = True, "", sqlReaderTPForms("PAN"))
                    sprDeductee_Sheet1.Cells(CntRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Name")) = True, "", sqlReaderTPForms("Name"))
                    sprDeductee_Sheet1.Cells(CntRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Status")) = True, "", sqlReaderTPForms("Status"))
                    sprDeductee_Sheet1.Cells(CntRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ContactPerson")) = True, "", sqlReaderTPForms("ContactPerson"))
                    sprDeductee_Sheet1.Cells(CntRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ResStatus")) = True, "", sqlReaderTPForms("ResStatus"))
                    sprDeductee_Sheet1.Cells(CntRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Group")) = True, "", sqlReaderTPForms("Group"))
                    sprDeductee_Sheet1.Cells(CntRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Ward")) = True, "", sqlReaderTPForms("Ward"))
                    sprDeductee_Sheet1.Cells(CntRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("Phone")) = True, "", sqlReaderTPForms("Phone"))
                    sprDeductee_Sheet1.Cells(CntRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("CellNo")) = True, "", sqlReaderTPForms("CellNo"))
                    sprDeductee_Sheet1.Cells(CntRow, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Address1")) = True, "", sqlReaderTPForms("Address1"))
                    sprDeductee_Sheet1.Cells(CntRow, 10).Text = IIf(IsDBNull(sqlReaderTPForms("Address2")) = True, "", sqlReaderTPForms("Address2"))
                    sprDeductee_Sheet1.Cells(CntRow, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Address3")) = True, "", sqlReaderTPForms("Address3"))
                    sprDeductee_Sheet1.Cells(CntRow, 12).Text = IIf(IsDBNull(sqlReaderTPForms("Address4")) = True, "", sqlReaderTPForms("Address4"))
                    sprDeductee_Sheet1.Cells(CntRow, 13).Text = IIf(IsDBNull(sqlReaderTPForms("City")) = True, "", sqlReaderTPForms("City"))
                    sprDeductee_Sheet1.Cells(CntRow, 14).Text = IIf(IsDBNull(sqlReaderTPForms("District")) = True, "", sqlReaderTPForms("District"))
                    sprDeductee_Sheet1.Cells(CntRow, 15).Text = IIf(IsDBNull(sqlReaderTPForms("State")) = True, "", sqlReaderTPForms("State"))
                    sprDeductee_Sheet1.Cells(CntRow, 16).Text = IIf(IsDBNull(sqlReaderTPForms("PIN")) = True, "", sqlReaderTPForms("PIN"))
                    sprDeductee_Sheet1.Cells(CntRow, 17).Text = IIf(IsDBNull(sqlReaderTPForms("WorkStatus")) = True, "", sqlReaderTPForms("WorkStatus"))
                    CntRow = CntRow + 1

                Loop
            End If

            ' Closing here leaves the reader closed for the check in Function_Exit.
            sqlReaderTPForms.Close()
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End If

        ' Each column is resized to its preferred width after all rows are written, so the widths
        ' fit the content of this report.
        For i = 0 To sprDeductee_Sheet1.ColumnCount - 1
            sprDeductee_Sheet1.Columns(i).Width = sprDeductee_Sheet1.Columns(i).GetPreferredWidth
        Next

' Cleanup reached both after a normal run and via Resume from ErrHandler. It closes the shared
' reader only if an error left it open, which frees the connection for the next query.
Function_Exit:


        StrSql = Nothing
        sqlCmdTPForms = Nothing

        If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If

        Exit Sub

ErrHandler:
        ' The error description is logged under this method's name. Resume Function_Exit clears
        ' the error and runs the cleanup instead of continuing mid-report.
        Call LogError(Err.Description, "frmMISReport - FilterDeductee", True)
        Resume Function_Exit

    End Sub


End Class
