' Fills the MIS reports form's purchaser and transaction grids from SQL Server, picking the report
' by the index of the selected TreeView node. The group, city and work-status reports run one
' reader over PurchaserInfo and write rows into sprDeductee. They insert a bold heading row each
' time the sort key changes. The transaction report loops over every financial year found in the
' TCS transaction table and writes year, month or quarter headings followed by transaction rows
' into sprTransactionDetails, depending on cboPeriod. Both paths share the form-level command and
' reader, which are closed after each query and checked again in the common exit block that errors
' also reach.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Expects TreeView1 to have a selected node and cnTpForms to be open already: a data adapter's
    ''' Fill opens a closed connection by itself, but ExecuteReader does not. Any runtime error
    ''' jumps to PROC_ERR, is logged, and then runs the same cleanup as a normal finish.
    ''' </summary>
    Private Sub FilterPurchaser()
        On Error GoTo PROC_ERR

        Dim WorkAdapTPForms As New SqlClient.SqlDataAdapter
        Dim WorkAdapTPForms1 As New SqlClient.SqlDataAdapter
        Dim Dtst As DataSet
        Dim DtstItem As DataSet
        Dim strHead As String
        Dim strValue As String
        Dim StrWork, Str1, Str2, Str3, Str4, Str5, Str6, Str7, StrFY As String
        Dim Str8, Str9, Str10, Str11, Str12, Str13 As String
        Dim strFYValue As String
        Dim i As Integer
        Dim intReportType As Integer
        Dim blnPrint As Boolean
        Dim j, k, l1, M1 As Integer
        Dim btnType As New FarPoint.Win.Spread.CellType.ButtonCellType

        Dtst = New DataSet
        DtstItem = New DataSet

        ' One border instance, reused for every month and quarter heading cell written into the
        ' transaction grid.
        Dim myBorder As New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))

        ' Dropping to 0 rows clears the previous report's rows, and 50 blank rows give each grid a
        ' starting size; the loops below add rows as they write.
        sprDeductee_Sheet1.RowCount = 0
        sprDeductee_Sheet1.RowCount = 50

        sprTransactionDetails_Sheet1.RowCount = 0
        sprTransactionDetails_Sheet1.RowCount = 50

        ' Default value bound to @FY: the first four characters of the outer year text, so a year
        ' text beginning '2019' binds '2019'.
        strFYValue = Strings.Left(strFinancialYear, 4)
        ' Base query: the left join keeps purchasers that have no work-status row for the year,
        ' with WorkStatus NULL. Cases 0 and 1 append to it, case 4 uses it as is, and cases 2 and
        ' 3 replace it.
        StrSql = "Select A.* ,B.WorkStatus From [PurchaserInfo] A LEFT JOIN (Select WorkStatus,PurchaserID From [Work Status Info]  Where " & _
        " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Fy=@FY) B On " & _
        " A.PurchaserID=B.PurchaserID Where A.DeductorId=" & intDeductorId.ToString

        ' Cases 0 to 2 only finish StrSql, the heading text and the report type; the actual read
        ' happens in the shared block after End Select.
        Select Case TreeView1.SelectedNode.Index
            Case 0                  '  GROUP
                ' Sorting by the grouping column first keeps equal values adjacent, which the
                ' heading logic below relies on. Comparing with ' ' also drops empty strings,
                ' because SQL Server ignores trailing spaces when comparing strings.
                StrSql = StrSql & " And A.[Group] Is Not Null And A.[Group] <> ' ' Order By A.[Group],A.Name"
                blnPrint = True
                lblReportHeading.Text = "Groupwise Purchaser List"
                intReportType = 0
            Case 1                   'CITY
                StrSql = StrSql & " And A.City Is Not Null And A.City <> ' ' Order By A.City,A.Name"
                blnPrint = True
                lblReportHeading.Text = "Citywise List of Purchaser"
                intReportType = 1
            Case 2                    'WORK STATUS
                ' Overwrites the outer strFinancialYear with the organisation index form's
                ' selected year, so both @FY and the heading use that year.
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
                strFYValue = Strings.Left(strFinancialYear, 4)
                ' Uses an inner join, so only purchasers with a work-status row for the year
                ' appear; this query has no DeductorId condition, unlike the base query.
                StrSql = "Select A.* ,B.WorkStatus From [PurchaserInfo] A, [Work Status Info] B Where  " & _
                "B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And B.Fy=@FY And " & _
                " A.PurchaserID=B.PurchaserID "

                StrSql = StrSql & "And B.WorkStatus Is Not Null And B.WorkStatus<> ' ' Order By B.WorkStatus,A.Name"
                lblReportHeading.Text = "Work Statuswise List of Purchaser For F.Y.- " & strFinancialYear
                blnPrint = True
                intReportType = 2
            Case 3
                '****************************PURCHASER WISE TRANSACTION DETAILS *******************************
                StrSql = "Select Distinct FY From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                    "FY Is Not Null And  FY <> ' ' Order By FY"
                ' The distinct FY list drives the outer loop, and each FY value produces one year
                ' block in the grid. This branch ends with its own Exit Sub, so it never reaches
                ' the shared query block or the column-width pass.
                WorkAdapTPForms1 = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                WorkAdapTPForms1.Fill(Dtst, "FYList")
                With Dtst.Tables(0)

                    Dim intRowIndex As Integer

                    ' l1 is still 0 here, so output starts at row 0. intRowIndex then keeps
                    ' advancing across all years, so each year block follows the previous one.
                    intRowIndex = l1

                    For l1 = 0 To .Rows.Count - 1

                        intRowIndex = intRowIndex

                        ' The heading joins the first four characters with the numeric value plus
                        ' one: an FY of '2019' shows 'F.Y.2019-2020'. Convert.ToInt32 needs the
                        ' whole FY value to be numeric; otherwise the error goes to PROC_ERR.
                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = "F.Y." & Strings.Left(.Rows(l1).Item(0), 4) & "-" & (Convert.ToInt32(.Rows(l1).Item(0)) + 1).ToString
                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount - 1
                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).BackColor = Color.AliceBlue
                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        intRowIndex = intRowIndex + 1

                        ' Keeps at least one spare row past the write position: with 50 rows,
                        ' reaching index 49 grows the grid to 51. The same check follows every row
                        ' advance below.
                        If intRowIndex >= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                            sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                        End If

                        ' cboPeriod is read once per year; no selection (-1) falls back to the
                        ' monthly layout.
                        Select Case cboPeriod.SelectedIndex

                            Case -1, 0                          'MONTHLY---------------------------

                                lblReportHeading.Text = "Monthly Transaction Details For All F.Y."

                                ' Lists only months that have deductions in this year, ordered by
                                ' calendar month number, so January to March come before April:
                                ' months 1, 4 and 5 print as JANUARY, APRIL, MAY.
                                StrSql = "Select Distinct Month(DeductionDate) From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                                    " FY=@FY And DeductionDate Is Not Null And " & _
                                    "DeductionDate Is Not Null Order By Month(DeductionDate)"

                                ' Clearing is needed because Fill appends to an existing MonthList
                                ' table; without it, months from earlier years would repeat under
                                ' this year.
                                DtstItem.Clear()
                                WorkAdapTPForms = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                ' The year comes from the current outer row rather than
                                ' strFYValue, so each year block queries its own year.
                                WorkAdapTPForms.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(.Rows(l1).Item(0), 4))
                                WorkAdapTPForms.Fill(DtstItem, "MonthList")

                                With DtstItem.Tables(0)

                                    For k = 0 To .Rows.Count - 1

                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount - 1
                                        ' MonthName turns the month number into its name, so 4
                                        ' becomes April, shown in upper case.
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = UCase(MonthName(.Rows(k).Item(0)))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Border = myBorder
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                        intRowIndex = intRowIndex + 1

                                        If intRowIndex >= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                                            sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                        End If

                                        '**************** Monthwise Transaction Details *********************
                                        StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                                            "FY=@FY And  Month(DeductionDate) =" & DtstItem.Tables(0).Rows(k).Item(0).ToString & " Order By PurchaserName"
                                        ' The month number is written into the SQL text while the
                                        ' year goes in as a parameter; rows within the month are
                                        ' ordered by purchaser name.
                                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(Dtst.Tables(0).Rows(l1).Item(0), 4))
                                        ' A timeout of 0 lets the command run without a time
                                        ' limit.
                                        sqlCmdTPForms.CommandTimeout = 0
                                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                        If sqlReaderTPForms.HasRows = True Then
                                            Do While sqlReaderTPForms.Read
                                                ' Column layout shared by the three period layouts:
                                                ' 0 PurchaserName, 1 PaymentDate, 2 DeductionDate, 3
                                                ' AmountPaid, 4 rate, 5 IncomeTax, 6 Surcharge, 7
                                                ' EC, 8 TotalTDS. NULL text shows as empty and NULL
                                                ' amounts as 0.
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                                ' When CustomeRateStatus is 1, column 4 shows
                                                ' CustomRate; otherwise it shows Rate. A NULL status
                                                ' counts as 0 and so selects Rate.
                                                If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                    sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                                Else
                                                    sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                                End If
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))

                                                intRowIndex = intRowIndex + 1

                                                If intRowIndex >= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                                                    sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                                End If
                                            Loop
                                        End If
                                        ' The form-level reader is closed here so that the next
                                        ' month's command can open a new reader on cnTpForms.
                                        sqlReaderTPForms.Close()
                                        StrSql = Nothing
                                        sqlCmdTPForms = Nothing
                                        '*************** End Monthwise Transaction Details  *****************

                                    Next k

                                End With

                            Case 1                          'QUARTERLY
                                lblReportHeading.Text = "Quarterly Transaction Details For All F.Y."

                                ' Quarter boundaries for a year starting in April, as dd/MM/yyyy
                                ' text. FY '2019' gives 01/04/2019 to 30/06/2019 through
                                ' 01/01/2020 to 31/03/2020; the last quarter adds one to the year
                                ' for January to March.
                                Str1 = "01/04/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str2 = "30/06/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str3 = "01/07/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str4 = "30/09/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str5 = "01/10/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str6 = "31/12/" & Strings.Left(.Rows(l1).Item(0), 4)
                                Str7 = "01/01/" & (Convert.ToInt32(Strings.Left(.Rows(l1).Item(0), 4)) + 1).ToString
                                Str8 = "31/03/" & (Convert.ToInt32(Strings.Left(.Rows(l1).Item(0), 4)) + 1).ToString


                                ' Four passes, one per quarter; each adds its own date range to
                                ' the same year filter.
                                For k = 0 To 3

                                    StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                                        " FY=@FY "
                                    Select Case k
                                        Case 0                      '01/04/ TO 30/06
                                            ' DateValue parses the dd/MM text by the current
                                            ' culture, and Format rewrites it as MM/dd/yyyy for
                                            ' the SQL literal. Under a day-first culture, quarter
                                            ' 1 of 2019 becomes DeductionDate from '04/01/2019' to
                                            ' '06/30/2019', both ends inclusive.
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(Str1), "MM/dd/yyyy") & "' And " & _
                                            "DeductionDate<='" & Format(DateValue(Str2), "MM/dd/yyyy") & "'"
                                            StrFY = "Quarter 1"

                                        Case 1                      '01/07 TO 30/09
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(Str3), "MM/dd/yyyy") & "' And " & _
                                            "DeductionDate<='" & Format(DateValue(Str4), "MM/dd/yyyy") & "'"
                                            StrFY = "Quarter 2"

                                        Case 2                      '01/10 TO 31/12
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(Str5), "MM/dd/yyyy") & "' And " & _
                                            "DeductionDate<='" & Format(DateValue(Str6), "MM/dd/yyyy") & "'"
                                            StrFY = "Quarter 3"
                                        Case 3                      '01/01 TO 31/03
                                            StrSql = StrSql & " And DeductionDate>='" & Format(DateValue(Str7), "MM/dd/yyyy") & "' And " & _
                                            "DeductionDate<='" & Format(DateValue(Str8), "MM/dd/yyyy") & "'"
                                            StrFY = "Quarter 4"
                                    End Select

                                    StrSql = StrSql & " Order By PurchaserName"

                                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(.Rows(l1).Item(0), 4))
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                    ' The quarter heading is written only when the quarter has
                                    ' rows, so empty quarters leave nothing in the grid.
                                    If sqlReaderTPForms.HasRows = True Then

                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).ColumnSpan = sprTransactionDetails_Sheet1.ColumnCount - 1
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = StrFY
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Border = myBorder
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                        intRowIndex = intRowIndex + 1

                                        If intRowIndex <= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                                            sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                        End If

                                        Do While sqlReaderTPForms.Read
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                            If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                            Else
                                                sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                            End If
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))

                                            intRowIndex = intRowIndex + 1

                                            If intRowIndex >= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                                                sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                            End If
                                        Loop
                                    End If
                                    sqlReaderTPForms.Close()
                                    StrSql = Nothing
                                    sqlCmdTPForms = Nothing
                                Next k
                            Case 2                          'ANNUALLY
                                lblReportHeading.Text = "Annually Transacyion Details For All F.Y."
                                ' The annual layout runs one query for the whole year and writes
                                ' its rows directly under the year heading, with no sub-headings.
                                StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  " & _
                                    "FY=@FY Order By PurchaserName"

                                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(.Rows(l1).Item(0), 4))
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                If sqlReaderTPForms.HasRows = True Then
                                    Do While sqlReaderTPForms.Read
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                        If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                        Else
                                            sprTransactionDetails_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                        End If
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                        sprTransactionDetails_Sheet1.Cells(intRowIndex, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))

                                        intRowIndex = intRowIndex + 1

                                        If intRowIndex >= (sprTransactionDetails_Sheet1.RowCount - 1) Then
                                            sprTransactionDetails_Sheet1.RowCount = sprTransactionDetails_Sheet1.RowCount + 1
                                        End If
                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                StrSql = Nothing
                                sqlCmdTPForms = Nothing
                        End Select

                    Next l1

                End With
                '************************** END OF TRANSACTION DETAILS ********************************************************
                Exit Sub

            Case 4
                ' Without a selected year, this branch returns at once, before the width pass and
                ' PROC_EXIT.
                If cboTransactionFY.SelectedIndex = -1 Then Exit Sub

                ' Overwrites the outer strFinancialYear and @FY with the chosen year. StrSql stays
                ' the base query, so the shared block lists the deductor's purchasers with their
                ' work status for that year. intReportType and blnPrint keep their defaults of 0
                ' and False, so no group headings are written.
                strFinancialYear = cboTransactionFY.Text
                strFYValue = Strings.Left(strFinancialYear, 4)
                ' Quarter bounds in dd/MM/yyyy text: the first six take the leading four
                ' characters and the last two take the trailing four, so a year text such as
                ' '2019-2020' gives 31/03/2020.
                Str1 = "01/04/" & Strings.Left(strFinancialYear, 4)
                Str2 = "30/06/" & Strings.Left(strFinancialYear, 4)
                Str3 = "01/07/" & Strings.Left(strFinancialYear, 4)
                Str4 = "30/09/" & Strings.Left(strFinancialYear, 4)
                Str5 = "01/10/" & Strings.Left(strFinancialYear, 4)
                Str6 = "31/12/" & Strings.Left(strFinancialYear, 4)
                Str7 = "01/01/" & Strings.Right(strFinancialYear, 4)
                Str8 = "31/03/" & Strings.Right(strFinancialYear, 4)
            Case Else
                ' Clearing StrSql skips the shared query block, because VB treats Nothing and an
                ' empty string as equal in the test below.
                StrSql = Nothing
        End Select

        ' Shared reader for the purchaser reports. i is the next grid row to write and advances
        ' once for each heading and once for each purchaser.
        If StrSql <> Nothing Then
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", strFYValue)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                i = 0
                Do While sqlReaderTPForms.Read

                    ' Grows the grid before writing; the check is repeated further down because a
                    ' heading row may have advanced i.
                    If i >= sprDeductee_Sheet1.RowCount - 1 Then
                        sprDeductee_Sheet1.RowCount = sprDeductee_Sheet1.RowCount + 1
                    End If

                    ' strValue is this row's grouping value. City and WorkStatus are read without
                    ' a DBNull check because the WHERE clauses of cases 1 and 2 already exclude
                    ' NULLs.
                    Select Case intReportType
                        Case 0
                            strValue = IIf(IsDBNull(sqlReaderTPForms("Group")), "", sqlReaderTPForms("Group"))
                        Case 1
                            strValue = sqlReaderTPForms("City")
                        Case 2
                            strValue = sqlReaderTPForms("WorkStatus")
                        Case 3
                            strValue = sqlReaderTPForms("FY")
                    End Select

                    ' A heading row is written when the grouping value differs from the previous
                    ' row's, and StrWork starts as Nothing, so the first non-empty value gets one.
                    ' For cities Agra, Agra, Delhi: row 0 'Agra', rows 1-2 purchasers, row 3
                    ' 'Delhi', row 4 purchaser.
                    If StrWork <> strValue And blnPrint = True Then

                        'PRINT GROUP HEADING
                        sprDeductee_Sheet1.Cells(i, 0).Text = strValue
                        sprDeductee_Sheet1.Cells(i, 0).Border = SprCellBorder
                        sprDeductee_Sheet1.Cells(i, 0).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)

                        sprDeductee_Sheet1.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprDeductee_Sheet1.Cells(i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        i = i + 1
                    End If
                    'END OF GROUP HEADING PRINT
                    Select Case intReportType
                        Case 0
                            ' StrWork keeps this row's value for the comparison on the next row.
                            StrWork = IIf(IsDBNull(sqlReaderTPForms("Group")), "", sqlReaderTPForms("Group"))
                        Case 1
                            StrWork = sqlReaderTPForms("City")
                        Case 2
                            StrWork = sqlReaderTPForms("WorkStatus")

                        Case 3
                            StrWork = sqlReaderTPForms("FY")

                            sprDeductee_Sheet1.Cells(i, 1).CellType = btnType
                    End Select

                    If i >= sprDeductee_Sheet1.RowCount - 1 Then
                        sprDeductee_Sheet1.RowCount = sprDeductee_Sheet1.RowCount + 1
                    End If

                    ' Purchaser columns: 0 Name, 1 PAN, 2 Status, 3 ContactPerson, 4 ResStatus, 5
                    ' Group, 6 Ward, 7 phone, 8 CellNo, 9-11 address lines, 12 City, 14 District,
                    ' 15 State, 16 PinCode, 17 WorkStatus. Column 13 is not written.
                    sprDeductee_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN"))
                    sprDeductee_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Name")), "", sqlReaderTPForms("Name"))
                    sprDeductee_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Status")), "", sqlReaderTPForms("Status"))
                    sprDeductee_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ContactPerson")), "", sqlReaderTPForms("ContactPerson"))
                    sprDeductee_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ResStatus")), "", sqlReaderTPForms("ResStatus"))
                    sprDeductee_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Group")), "", sqlReaderTPForms("Group"))
                    sprDeductee_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Ward")), "", sqlReaderTPForms("Ward"))
                    ' Shown as StdCode-Phone when a code is present, so '011' and '2345678' give
                    ' '011-2345678'; a blank code shows the phone alone.
                    StrValue = IIf(IsDBNull(sqlReaderTPForms("StdCode")), "", sqlReaderTPForms("StdCode"))
                    If Trim(StrValue) <> "" Then
                        StrValue = StrValue + "-" + IIf(IsDBNull(sqlReaderTPForms("Phone")), "", sqlReaderTPForms("Phone"))
                    Else
                        StrValue = IIf(IsDBNull(sqlReaderTPForms("Phone")), "", sqlReaderTPForms("Phone"))
                    End If
                    sprDeductee_Sheet1.Cells(i, 7).Text = StrValue
                    sprDeductee_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms("CellNo")), "", sqlReaderTPForms("CellNo"))
                    sprDeductee_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1"))
                    sprDeductee_Sheet1.Cells(i, 10).Text = IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2"))
                    sprDeductee_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Address3")), "", sqlReaderTPForms("Address3"))
                    sprDeductee_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City"))
                    sprDeductee_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(sqlReaderTPForms("District")), "", sqlReaderTPForms("District"))
                    sprDeductee_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State"))
                    sprDeductee_Sheet1.Cells(i, 16).Text = IIf(IsDBNull(sqlReaderTPForms("PinCode")), "", sqlReaderTPForms("PinCode"))
                    sprDeductee_Sheet1.Cells(i, 17).Text = IIf(IsDBNull(sqlReaderTPForms("WorkStatus")), "", sqlReaderTPForms("WorkStatus"))

                    i = i + 1

                Loop
            End If
        End If

        ' Sizes each column to its preferred width for the new content; the transaction report
        ' never gets here because it exits earlier.
        For k = 0 To sprDeductee_Sheet1.ColumnCount - 1
            sprDeductee_Sheet1.Columns(k).Width = sprDeductee_Sheet1.Columns(k).GetPreferredWidth
        Next
' Reached after normal completion and, through Resume, after any error; the shared reader is
' closed here if an error left it open.
PROC_EXIT:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed Then Exit Sub

        sqlReaderTPForms.Close()
        Exit Sub

PROC_ERR:
        ' Logs the error text under this procedure's name; Resume PROC_EXIT clears the error state
        ' and continues at the cleanup.
        Call LogError(Err.Description, "FilterPurchaser", True)
        Resume PROC_EXIT
    End Sub

End Class
