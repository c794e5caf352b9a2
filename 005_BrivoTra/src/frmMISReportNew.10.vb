' Fills the sprReport_Sheet1 grid for the report chosen by ChildTag. The report is either a
' purchaser list broken into groups, cities or work statuses, or TCS transaction detail laid out
' by month, quarter or year, for every financial year, one chosen year, or one purchaser in that
' year. Each query runs over the shared cnTpForms connection through the shared StrSql,
' sqlCmdTPForms and sqlReaderTPForms fields, with CheckDatabaseConnection called before each
' command and each reader closed before the next command opens. Rows are written at a running
' index, and the sheet grows one row at a time so a spare row always sits past the write position.
' The purchaser lists fall through to a shared reader loop, column auto-sizing and
' CustomizeReportStructure, while transaction branches that reach Exit Sub skip those final steps;
' any runtime error is logged and routed to a cleanup label.
#Region "   Directives  "
Imports System.Data.SqlClient
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

#End Region   'End Region    'Directives

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the report rows for the current ChildTag. It reads intDeductorAssesseeNo,
    ''' intDeductorId, strFinancialYear and the cboYear, cboPeriod and cboEmp_Ded_Purchaser
    ''' selections. For ChildTag 2 and 4 it overwrites the shared strFinancialYear with a combo's
    ''' text, so code that runs afterwards sees that year.
    ''' </summary>
    Private Sub FilterPurchaser()
        '-----------------------------------------
        ' Procedure Name        :   FilterPurchaser
        ' Purpose               :   To Fill Purchaser Details by applying Some Condition accoding to Report Type Selected
        ' Created On            :   02 Sep 2005
        '-----------------------------------------

        On Error GoTo Err_Handler
        ' DaAnnual and DsFY hold the distinct financial-year list for ChildTag 3; DaMonth and
        ' DsMonth hold the distinct-month lists and are reused for every year.
        Dim DaAnnual As New SqlDataAdapter()
        Dim DaMonth As New SqlDataAdapter()
        Dim DsFY As DataSet = New DataSet()
        Dim DsMonth As DataSet = New DataSet()
        ' Button cell type that is applied to column 1 of a purchaser row only when
        ' CompareGroupType is 3.
        Dim CbType As ButtonCellType = New ButtonCellType()
        ' One border object shared by every month and quarter heading cell written in the
        ' transaction branches.
        Dim cbc As ComplexBorder = New ComplexBorder(New ComplexBorderSide(CType(6, ComplexBorderSideStyle)))


        ' CompareGroup is the current record's grouping value and CompareGroupValue the previous
        ' record's; photocheck turns the group heading rows on, and CompareGroupType picks which
        ' column drives the grouping.
        Dim CompareGroup, CompareGroupValue As String
        Dim photocheck As Boolean
        Dim CompareGroupType As Integer

        ' Quarter boundaries built as day/month/year strings; the fourth pair always lies in the
        ' calendar year after the FY's starting year.
        Dim dateStart1, dateEnd1 As String
        Dim dateStart2, dateEnd2 As String
        Dim dateStart3, dateEnd3 As String
        Dim dateStart4, dateEnd4 As String
        ' StdCode is reused: as the quarter caption in the transaction branches and as the
        ' composed phone text in the purchaser loop. PurchaserFY is the four-character year bound
        ' to @FY for the purchaser queries.
        Dim StdCode, PurchaserFY As String

        ' rowcnt and cntMonthlyRow are sheet row indexes; the Cnt* counters walk query results or
        ' the four quarters.
        Dim MntCount, CntFY, cntMonthlyRow, CntRowsSheet As Integer
        Dim CntMnt, rowcnt, CntQuarterly As Integer




        ' Setting RowCount to 0 discards every row left by a previous report. Setting it to 50
        ' then provides blank rows as the starting capacity that the growth checks extend.
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 50

        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 50

        ' Base purchaser query for ChildTag 0 and 1. The LEFT JOIN keeps purchasers that have no
        ' work-status row for the year, and their WorkStatus comes back null. @FY is bound later
        ' from PurchaserFY when the shared reader loop runs the query.
        StrSql = "Select A.* ,B.WorkStatus From [PurchaserInfo] A LEFT JOIN " & _
                 "(Select WorkStatus,PurchaserID From [Work Status Info]  Where  DeductorAssesseeNo=" + _
                 intDeductorAssesseeNo.ToString + " And Fy=@FY) B On " & _
                 " A.PurchaserID=B.PurchaserID Where A.DeductorId=" + intDeductorId.ToString
        ' First four characters of the FY text, e.g. a value beginning 2007 gives 2007.
        PurchaserFY = Microsoft.VisualBasic.Left(strFinancialYear, 4)

        ' ChildTag 0 to 2 only extend or replace StrSql and fall through to the purchaser loop.
        ' ChildTag 3 and 4 fill transaction rows themselves and return early. Any other value
        ' clears StrSql so nothing is queried.
        Select Case ChildTag
            Case 0
                ' The null and blank exclusions matter below, because the grouping value is copied
                ' straight from the reader without a DBNull test. Ordering by group and then name
                ' keeps each group's rows contiguous, so the break logic emits exactly one heading
                ' per group.
                StrSql += " And A.[Group] Is Not Null And A.[Group] <> ' ' Order By A.[Group],A.Name"
                photocheck = True
                ' Passes this report's caption text; CompareGroupType 0 makes the Group column
                ' drive the heading rows.
                ReportHeaderPanelSetting("Groupwise Purchaser List")
                CompareGroupType = 0

            Case 1
                ' Same pattern keyed on City; CompareGroupType 1 selects City in the grouping
                ' switch.
                StrSql += " And A.City Is Not Null And A.City <> ' ' Order By A.City,A.Name"
                photocheck = True
                ReportHeaderPanelSetting("Citywise List of Purchaser")
                CompareGroupType = 1

            Case 2
                ' This report takes its year from the organisation index form's combo and
                ' overwrites strFinancialYear, then recomputes PurchaserFY from it.
                strFinancialYear = frmOrganisationIndex.cboFinancialYear.Text
                PurchaserFY = Microsoft.VisualBasic.Left(strFinancialYear, 4)
                ' An inner join replaces the base query, so only purchasers with a work-status row
                ' for @FY appear. Ordering by status and then name keeps statuses contiguous for
                ' the heading rows; the WorkStatus null and blank filters protect the direct
                ' reader copy below.
                StrSql = "Select A.* ,B.WorkStatus From [PurchaserInfo] A, [Work Status Info] B Where  B.DeductorAssesseeNo=" + _
                                     intDeductorAssesseeNo.ToString + " And B.Fy=@FY And  A.PurchaserID=B.PurchaserID "
                StrSql += "And B.WorkStatus Is Not Null And B.WorkStatus<> ' ' Order By B.WorkStatus,A.Name"
                ReportHeaderPanelSetting("Work Statuswise List of Purchaser For F.Y.- " & strFinancialYear)
                photocheck = True
                CompareGroupType = 2

            Case 3

                ' ChildTag 3 first reads every distinct FY that has transactions for this
                ' assessee, in ascending order. Each FY becomes its own block on the sheet.
                StrSql = "Select Distinct FY From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                          " And FY Is Not Null And  FY <> ' ' Order By FY"

                CheckDatabaseConnection()
                DaAnnual = New SqlDataAdapter(StrSql, cnTpForms)
                DaAnnual.Fill(DsFY, "FYList")

                ' One running row index across all years, so each year's block starts right after
                ' the previous one.
                rowcnt = 0

                For CntFY = 0 To DsFY.Tables(0).Rows.Count - 1

                    '*******************Performing Year Wise Comparisson**************************
                    rowcnt = rowcnt
                    ' Year heading such as F.Y.2007-2008 when the stored FY is 2007. The first
                    ' half uses Left, and the second adds 1 to the whole FY value converted to an
                    ' integer.
                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = "F.Y." & Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4) & "-" & _
                    (Convert.ToInt32(DsFY.Tables(0).Rows(CntFY).Item(0)) + 1).ToString
                    ' The heading spans every column except the last and is centred in bold on a
                    ' tinted background.
                    Me.sprReport_Sheet1.Cells(rowcnt, 0).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                    Me.sprReport_Sheet1.Cells(rowcnt, 0).BackColor = Color.AliceBlue
                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Font = New Font("Microsoft Sans Serif", CType(10, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    Me.sprReport_Sheet1.Cells(rowcnt, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    rowcnt = rowcnt + 1
                    ' Growth rule used after every row write: once the index reaches RowCount-1,
                    ' one row is added. With 50 rows, reaching index 49 makes 51, so a row always
                    ' exists at the next write position.
                    If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                    End If

                    ' No period selected (-1) is handled the same as the monthly layout.
                    Select Case cboPeriod.SelectedIndex

                        Case -1, 0
                            ReportHeaderPanelSetting("Monthly Transaction Details For All F.Y.")
                            ' Distinct month numbers that have transactions in this FY, sorted by
                            ' calendar number. Within an April-to-March year, January to March
                            ' therefore come before April.
                            StrSql = "Select Distinct Month(DeductionDate) From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + _
                                      intDeductorAssesseeNo.ToString + " And  FY=@FY" + _
                                      " And DeductionDate Is Not Null And DeductionDate Is Not Null Order By Month(DeductionDate)"
                            ' Fill appends into the existing MonthList table, so without this
                            ' Clear every earlier year's months would repeat under later years.
                            DsMonth.Clear()
                            CheckDatabaseConnection()
                            DaMonth = New SqlDataAdapter(StrSql, cnTpForms)
                            ' @FY is the first four characters of this iteration's FY value, the
                            ' same value bound for the detail queries below.
                            DaMonth.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4))
                            DaMonth.Fill(DsMonth, "MonthList")
                            '****************Month Wise Data Extraction For Each Financial Year**************************
                            For MntCount = 0 To DsMonth.Tables(0).Rows.Count - 1
                                ' Month heading spanning all but the last column, written at the
                                ' running index before that month's detail rows.
                                Me.sprReport_Sheet1.Cells(rowcnt, 0).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                                ' MonthName gives the full name for the stored month number, e.g.
                                ' 4 gives April, shown upper-cased.
                                Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = UCase(MonthName(DsMonth.Tables(0).Rows(MntCount).Item(0), False))

                                Me.sprReport_Sheet1.Cells(rowcnt, 0).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                Me.sprReport_Sheet1.Cells(rowcnt, 0).Border = cbc
                                Me.sprReport_Sheet1.Cells(rowcnt, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                rowcnt = rowcnt + 1
                                If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                    Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                End If

                                '****************Insertion Of Data into Five Extra Columns**************************

                                StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                        " And FY=@FY And  Month(DeductionDate) =" + DsMonth.Tables(0).Rows(MntCount).Item(0).ToString & " Order By PurchaserName"
                                ' The connection is checked before each command because every
                                ' query in this procedure shares cnTpForms.
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                ' A CommandTimeout of 0 lets the query run without a time limit.
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4))
                                ' The open reader ties up cnTpForms until it is closed below, so
                                ' each detail query must finish and close before the next month's
                                ' query starts.
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                If sqlReaderTPForms.HasRows = True Then

                                    Do While sqlReaderTPForms.Read = True
                                        ' Null text fields become an empty string and null amount
                                        ' fields become 0. Columns 0 to 8 take purchaser name,
                                        ' payment date, deduction date, amount paid, rate, income
                                        ' tax, surcharge, EC and total.
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                        ' A null CustomeRateStatus counts as 0, so only a status
                                        ' of exactly 1 shows CustomRate; every other record shows
                                        ' Rate.
                                        If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                        Else
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                        End If
                                        Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If
                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                ' Clearing the shared fields leaves no stale SQL text or command
                                ' for the next iteration or the cleanup label.
                                StrSql = Nothing : sqlCmdTPForms = Nothing
                            Next

                        Case 1
                            ' Passes the caption for the quarterly layout covering all years.
                            ReportHeaderPanelSetting("Quarterly Transaction Details For All F.Y.")
                            ' For a stored FY of 2007 the bounds are 01/04/2007 to 30/06/2007,
                            ' 01/07/2007 to 30/09/2007, 01/10/2007 to 31/12/2007, and 01/01/2008
                            ' to 31/03/2008.
                            dateStart1 = "01/04/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            dateEnd1 = "30/06/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            dateStart2 = "01/07/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            dateEnd2 = "30/09/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            dateStart3 = "01/10/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            dateEnd3 = "31/12/" + Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)
                            ' Quarter 4 uses the starting year plus one, converted from the
                            ' four-character prefix.
                            dateStart4 = "01/01/" + (Convert.ToInt32(Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)) + 1).ToString
                            dateEnd4 = "31/03/" + (Convert.ToInt32(Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4)) + 1).ToString

                            '****************Quater Wise Data Extraction**************************
                            For CntQuarterly = 0 To 3
                                StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                    " And  FY=@FY "
                                Select Case CntQuarterly
                                    Case 0
                                        ' DateValue parses the day/month/year string under the
                                        ' current culture, and Format rewrites it as MM/dd/yyyy
                                        ' for the SQL literal. Both bounds are inclusive.
                                        StrSql += " And DeductionDate>='" + Format(DateValue(dateStart1), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd1), "MM/dd/yyyy") + "'"
                                        StdCode = "Quarter 1"
                                    Case 1
                                        StrSql += " And DeductionDate>='" + Format(DateValue(dateStart2), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd2), "MM/dd/yyyy") + "'"

                                        StdCode = "Quarter 2"
                                    Case 2
                                        StrSql += " And DeductionDate>='" + Format(DateValue(dateStart3), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd3), "MM/dd/yyyy") + "'"
                                        StdCode = "Quarter 3"

                                    Case 3
                                        StrSql += " And DeductionDate>='" + Format(DateValue(dateStart4), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd4), "MM/dd/yyyy") + "'"
                                        StdCode = "Quarter 4"

                                End Select
                                ' Within each quarter the records are ordered by purchaser name.
                                StrSql = StrSql + " Order By PurchaserName"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4))
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                ' The quarter heading is written only when the quarter has
                                ' records, so an empty quarter leaves nothing on the sheet.
                                If sqlReaderTPForms.HasRows = True Then
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = StdCode
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Border = cbc
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                    rowcnt = rowcnt + 1
                                    If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                    End If

                                    '****************Insertion Of Data into Five Extra Columns**************************
                                    Do While sqlReaderTPForms.Read = True
                                        ' Same column layout and null defaults as the monthly
                                        ' rows.
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                        If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                        Else
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                        End If
                                        Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If
                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                StrSql = Nothing : sqlCmdTPForms = Nothing
                            Next

                        Case 2
                            ' Annual layout: one query per year lists every transaction of that
                            ' year with no sub-headings, under the year heading already written.
                            ReportHeaderPanelSetting("Annually Transacyion Details For All F.Y.")
                            StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                     " And  FY=@FY Order By PurchaserName"
                            CheckDatabaseConnection()
                            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(DsFY.Tables(0).Rows(CntFY).Item(0), 4))
                            ' The reader is closed before the next year's iteration opens another
                            ' command on the same connection.
                            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                            If sqlReaderTPForms.HasRows = True Then
                                Do While sqlReaderTPForms.Read = True
                                    Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                    If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                        Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                    Else
                                        Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                    End If
                                    Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                    Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                    rowcnt = rowcnt + 1
                                    If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                    End If
                                Loop
                            End If
                            sqlReaderTPForms.Close()
                            StrSql = Nothing : sqlCmdTPForms = Nothing
                    End Select

                Next
                ' Returns here so the purchaser loop, column sizing and CustomizeReportStructure
                ' below are skipped for this report.
                Exit Sub

                '====================================================================================================
            Case 4
                ' Without a selected year there is nothing to report, and the sheet stays as the
                ' 50 cleared rows.
                If cboYear.SelectedIndex = -1 Then Exit Sub
                ' The chosen year text replaces the shared strFinancialYear for this and later
                ' use.
                strFinancialYear = cboYear.Text
                'Quarter 1 Date Specification
                dateStart1 = "01/04/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                dateEnd1 = "30/06/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                'Quarter2 Date Specification
                dateStart2 = "01/07/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                dateEnd2 = "30/09/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                'Quarter 3 Date Specification
                dateStart3 = "01/10/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                dateEnd3 = "31/12/" + Microsoft.VisualBasic.Left(strFinancialYear, 4)
                'Quarter 4 Date Specification
                dateStart4 = "01/01/" + Microsoft.VisualBasic.Right(strFinancialYear, 4)
                dateEnd4 = "31/03/" + Microsoft.VisualBasic.Right(strFinancialYear, 4)

                ' Index -1 or 0 reports all purchasers; any other index reports the single
                ' purchaser selected.
                Select Case cboEmp_Ded_Purchaser.SelectedIndex
                    Case -1, 0 '' All
                        Me.sprReport_Sheet1.Columns(0).Visible = True
                        'A -Customized Report Structure Tagged as Vidible For Creating Exports
                        Me.sprReport_Sheet1.Columns(0).Tag = "Visible"
                        Select Case cboPeriod.SelectedIndex
                            Case -1, 0
                                ' Monthly layout for one year: distinct months first, then one
                                ' detail query per month.
                                ReportHeaderPanelSetting("Monthly Transaction Details For F.Y. - " & strFinancialYear)
                                StrSql = "Select Distinct Month(DeductionDate) From [TCS Transaction Entry Table] Where  DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                          " And FY=@FY And  DeductionDate Is Not Null Order By Month(DeductionDate)"
                                ' Cleared so the MonthList table holds only this year's months
                                ' before Fill appends.
                                DsMonth.Clear()
                                CheckDatabaseConnection()
                                DaMonth = New SqlDataAdapter(StrSql, cnTpForms)
                                DaMonth.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                DaMonth.Fill(DsMonth, "MonthList")
                                ' cntMonthlyRow is the write index for this layout and starts at
                                ' the top of the sheet.
                                cntMonthlyRow = 0
                                For CntMnt = 0 To DsMonth.Tables(0).Rows.Count - 1
                                    cntMonthlyRow = cntMonthlyRow
                                    ' Month heading in column 0 at the running index, followed by
                                    ' that month's records.
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 0).Text = UCase(MonthName(DsMonth.Tables(0).Rows(CntMnt).Item(0), False))
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 0).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 0).Border = cbc
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                    cntMonthlyRow = cntMonthlyRow + 1
                                    If cntMonthlyRow >= Me.sprReport_Sheet1.RowCount - 1 Then
                                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                    End If

                                    ' Month detail for all purchasers, ordered by name; the month
                                    ' number is taken from the distinct-month row.
                                    StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                             " And  FY=@FY And Month(DeductionDate)=" + DsMonth.Tables(0).Rows(CntMnt).Item(0).ToString + " Order By PurchaserName "
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                    ' A month listed in DsMonth always has records, since both
                                    ' queries use the same assessee, FY and month filter.
                                    If sqlReaderTPForms.HasRows = True Then
                                        Do While sqlReaderTPForms.Read = True
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                            If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                Me.sprReport_Sheet1.Cells(cntMonthlyRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                            Else
                                                Me.sprReport_Sheet1.Cells(cntMonthlyRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                            End If
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))

                                            cntMonthlyRow = cntMonthlyRow + 1
                                            If cntMonthlyRow >= Me.sprReport_Sheet1.RowCount - 1 Then
                                                Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                            End If
                                        Loop
                                    End If
                                    sqlReaderTPForms.Close()
                                    StrSql = Nothing : sqlCmdTPForms = Nothing
                                Next
                                ' Returns so the final sizing and customisation steps are skipped.
                                Exit Sub

                            Case 1
                                ' The quarterly layout restarts its row index at the top of the
                                ' sheet.
                                rowcnt = 0
                                ReportHeaderPanelSetting("Quarterly Transaction Details For F.Y. -" & strFinancialYear)
                                For CntQuarterly = 0 To 3
                                    StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                                " And  FY=@FY "
                                    Select Case CntQuarterly
                                        Case 0
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart1), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd1), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 1"
                                        Case 1
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart2), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd2), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 2"
                                        Case 2
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart3), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd3), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 3"

                                        Case 3
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart4), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd4), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 4"
                                    End Select
                                    ' Within each quarter the records are ordered by deduction
                                    ' date rather than purchaser name.
                                    StrSql = StrSql + " Order By DeductionDate"
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                                    ' The quarter heading is written only for quarters that return
                                    ' records.
                                    If sqlReaderTPForms.HasRows = True Then
                                        rowcnt = rowcnt
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = StdCode
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Border = cbc
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If
                                        Do While sqlReaderTPForms.Read = True
                                            Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                            If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                            Else
                                                Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                            End If
                                            Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                            rowcnt = rowcnt + 1
                                            If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                                Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                            End If
                                        Loop
                                    End If
                                    ' The reader is closed before the next quarter's command runs
                                    ' on the same connection.
                                    sqlReaderTPForms.Close()
                                    sqlCmdTPForms = Nothing
                                    StrSql = Nothing
                                Next
                                Exit Sub

                            Case 2
                                ReportHeaderPanelSetting("Annually Transaction Details For F.Y.- " & strFinancialYear)
                                ' The annual layout writes every record of the year from row 0,
                                ' ordered by purchaser name, with no heading rows.
                                rowcnt = 0
                                StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo =" + intDeductorAssesseeNo.ToString + _
                                        " And FY=@FY  order By PurchaserName"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                If sqlReaderTPForms.HasRows = True Then
                                    Do While sqlReaderTPForms.Read = True
                                        Me.sprReport_Sheet1.Cells(rowcnt, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PurchaserName")), "", sqlReaderTPForms("PurchaserName"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                        If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                        Else
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                        End If
                                        Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If
                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                StrSql = Nothing : sqlCmdTPForms = Nothing
                                ' Returns so the final sizing and customisation steps are skipped.
                                Exit Sub
                        End Select

                    Case Else
                        ' Column 0 holds the purchaser name, which is the same on every row for a
                        ' single purchaser, so it is hidden and its Tag records the hidden state.
                        ' Headings and data in these branches start at column 1.
                        Me.sprReport_Sheet1.Columns(0).Visible = False
                        Me.sprReport_Sheet1.Columns(0).Tag = "Invisible"
                        Select Case cboPeriod.SelectedIndex
                            Case -1, 0
                                ' The caption includes the selected purchaser's text as shown in
                                ' the combo.
                                ReportHeaderPanelSetting("Monthly Transaction Details For-" & cboEmp_Ded_Purchaser.Text & " of F.Y. - " & strFinancialYear)
                                ' Records are matched where PurchaserID equals the combo's
                                ' selected index, so the combo's item order determines which
                                ' purchaser is reported.
                                StrSql = "Select Distinct Month(DeductionDate) From [TCS Transaction Entry Table] Where  DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                            " And FY=@FY And PurchaserID=" + cboEmp_Ded_Purchaser.SelectedIndex.ToString + " And  DeductionDate Is Not Null Order By Month(DeductionDate)"
                                DsMonth.Clear()
                                CheckDatabaseConnection()
                                DaMonth = New SqlDataAdapter(StrSql, cnTpForms)
                                DaMonth.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                DaMonth.Fill(DsMonth, "MonthList")
                                cntMonthlyRow = 0
                                For CntMnt = 0 To DsMonth.Tables(0).Rows.Count - 1
                                    cntMonthlyRow = cntMonthlyRow
                                    ' Month heading placed in column 1, since column 0 is hidden,
                                    ' spanning the remaining columns.
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).Text = UCase(MonthName(DsMonth.Tables(0).Rows(CntMnt).Item(0), False))
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).Border = cbc
                                    Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                    cntMonthlyRow = cntMonthlyRow + 1
                                    If cntMonthlyRow >= Me.sprReport_Sheet1.RowCount - 1 Then
                                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                    End If


                                    ' Detail for one purchaser and one month, ordered by deduction
                                    ' date.
                                    StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                             " And  FY=@FY And Month(DeductionDate)=" + DsMonth.Tables(0).Rows(CntMnt).Item(0).ToString + " And PurchaserID=" + cboEmp_Ded_Purchaser.SelectedIndex.ToString + " Order By DeductionDate "
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                    If sqlReaderTPForms.HasRows = True Then
                                        Do While sqlReaderTPForms.Read = True

                                            ' The purchaser name is not written because column 0
                                            ' is hidden; columns 1 to 8 follow the same layout and
                                            ' null defaults as the other branches.
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                            If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                Me.sprReport_Sheet1.Cells(cntMonthlyRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                            Else
                                                Me.sprReport_Sheet1.Cells(cntMonthlyRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                            End If
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                            Me.sprReport_Sheet1.Cells(cntMonthlyRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))

                                            cntMonthlyRow = cntMonthlyRow + 1
                                            If cntMonthlyRow >= Me.sprReport_Sheet1.RowCount - 1 Then
                                                Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                            End If
                                        Loop
                                    End If
                                    sqlReaderTPForms.Close()
                                    StrSql = Nothing : sqlCmdTPForms = Nothing
                                Next
                                Exit Sub

                            Case 1
                                ' Row index restarts at 0 for the single-purchaser quarterly
                                ' layout.
                                rowcnt = 0
                                ReportHeaderPanelSetting("Quarterly Transaction Details For -" & cboEmp_Ded_Purchaser.Text & " of F.Y. -" & strFinancialYear)
                                For CntQuarterly = 0 To 3

                                    ' Same quarter filters as the all-purchaser layout, with the
                                    ' PurchaserID condition added.
                                    StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + _
                                                " And  FY=@FY And PurchaserID=" + cboEmp_Ded_Purchaser.SelectedIndex.ToString + " "
                                    Select Case CntQuarterly

                                        Case 0
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart1), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd1), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 1"

                                        Case 1
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart2), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd2), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 2"

                                        Case 2
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart3), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd3), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 3"

                                        Case 3
                                            StrSql += " And DeductionDate >='" + Format(DateValue(dateStart4), "MM/dd/yyyy") + "' And DeductionDate<='" + Format(DateValue(dateEnd4), "MM/dd/yyyy") + "'"
                                            StdCode = "Quarter 4"

                                    End Select
                                    StrSql = StrSql + " Order By DeductionDate"
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                    If sqlReaderTPForms.HasRows = True Then
                                        rowcnt = rowcnt
                                        'First Creating Quarter Wise Division Then Inserting rows under each quarter
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).ColumnSpan = Me.sprReport_Sheet1.ColumnCount - 1
                                        ' The quarter caption goes in column 1, spanning the
                                        ' remaining columns, since column 0 is hidden.
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = StdCode
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Border = cbc
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If


                                        '**********Inserting  Data Into Four extra Columns
                                        Do While sqlReaderTPForms.Read = True

                                            Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                            If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                                Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                            Else
                                                Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                            End If
                                            Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                            Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                            rowcnt = rowcnt + 1
                                            If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                                Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                            End If
                                        Loop
                                    End If
                                    ' The reader is closed and the shared fields cleared before
                                    ' the next quarter.
                                    sqlReaderTPForms.Close()
                                    sqlCmdTPForms = Nothing : StrSql = Nothing
                                Next
                                Exit Sub

                            Case 2
                                ReportHeaderPanelSetting("Annually Transaction Details For - " & cboEmp_Ded_Purchaser.Text & " Of F.Y.- " & strFinancialYear)
                                rowcnt = 0
                                ' Every record of the year for the selected purchaser, ordered by
                                ' deduction date and written from row 0 without headings.
                                StrSql = "Select * From [TCS Transaction Entry Table] Where DeductorAssesseeNo =" + intDeductorAssesseeNo.ToString + _
                                        " And FY=@FY  And PurchaserID=" + cboEmp_Ded_Purchaser.SelectedIndex.ToString + " Order By DeductionDate"
                                CheckDatabaseConnection()
                                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                                sqlCmdTPForms.CommandTimeout = 0
                                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

                                If sqlReaderTPForms.HasRows = True Then
                                    Do While sqlReaderTPForms.Read = True
                                        Me.sprReport_Sheet1.Cells(rowcnt, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PaymentDate")), "", sqlReaderTPForms("PaymentDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DeductionDate")), "", sqlReaderTPForms("DeductionDate"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 3).Text = IIf(IsDBNull(sqlReaderTPForms("AmountPaid")), 0, sqlReaderTPForms("AmountPaid"))
                                        If IIf(IsDBNull(sqlReaderTPForms("CustomeRateStatus")), 0, sqlReaderTPForms("CustomeRateStatus")) = 1 Then
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("CustomRate")), "", sqlReaderTPForms("CustomRate"))
                                        Else
                                            Me.sprReport_Sheet1.Cells(rowcnt, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Rate")), "", sqlReaderTPForms("Rate"))
                                        End If
                                        Me.sprReport_Sheet1.Cells(rowcnt, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                        Me.sprReport_Sheet1.Cells(rowcnt, 8).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                        rowcnt = rowcnt + 1
                                        If rowcnt >= Me.sprReport_Sheet1.RowCount - 1 Then
                                            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                                        End If
                                    Loop
                                End If
                                sqlReaderTPForms.Close()
                                StrSql = Nothing : sqlCmdTPForms = Nothing
                                Exit Sub
                        End Select
                End Select

            ' Unrecognised tags clear StrSql, so the query block below is skipped and only the
            ' width pass and customisation run.
            Case Else
                StrSql = Nothing
        End Select

        ' In VB a string compared with Nothing is compared with an empty string, so an empty
        ' StrSql also skips the query.
        If StrSql <> Nothing Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            ' Every query reaching this point was built for ChildTag 0 to 2, and each refers to
            ' @FY, so PurchaserFY is always bound.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", PurchaserFY)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then
                ' Purchaser lists always start writing at the top row.
                CntRowsSheet = 0
                Do While sqlReaderTPForms.Read = True
                    ' Grows the sheet before a possible heading row is written at the current
                    ' index.
                    If CntRowsSheet >= Me.sprReport_Sheet1.RowCount - 1 Then
                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                    End If

                    ' The grouping column depends on the report; CompareGroupType 0, 1 and 2 read
                    ' Group, City and WorkStatus.
                    Select Case CompareGroupType
                        Case 0
                            CompareGroup = sqlReaderTPForms("Group")
                        Case 1
                            CompareGroup = sqlReaderTPForms("City")
                        Case 2
                            CompareGroup = sqlReaderTPForms("WorkStatus")
                        Case 3
                            CompareGroup = sqlReaderTPForms("FY")
                    End Select

                    ' A heading row is emitted whenever the grouping value changes.
                    ' CompareGroupValue starts as Nothing, so the first record always gets one.
                    ' For groups A, A, B the sheet reads heading A, two records, heading B, one
                    ' record.
                    If CompareGroupValue <> CompareGroup And photocheck = True Then
                        Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).Text = CompareGroup
                        ' Heading cells use the shared SprCellBorder style, bold and left aligned.
                        Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).Border = SprCellBorder
                        Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).Font = New Font("Microsoft Sans Serif", CType(9, Single), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        CntRowsSheet = CntRowsSheet + 1
                    End If


                    ' Remembers this record's grouping value for the comparison on the next
                    ' record.
                    Select Case CompareGroupType

                        Case 0
                            CompareGroupValue = sqlReaderTPForms("Group")
                        Case 1
                            CompareGroupValue = sqlReaderTPForms("City")
                        Case 2
                            CompareGroupValue = sqlReaderTPForms("WorkStatus")
                        Case 3
                            CompareGroupValue = sqlReaderTPForms("FY")
                            Me.sprReport_Sheet1.Cells(CntRowsSheet, 1).CellType = CbType
                    End Select

                    ' Checked again because a heading row may just have advanced the index.
                    If CntRowsSheet >= Me.sprReport_Sheet1.RowCount - 1 Then
                        Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                    End If

                    ' Each purchaser field goes to a fixed column, with nulls shown as empty text;
                    ' column 0 takes the name.
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 1).Text = IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Name")), "", sqlReaderTPForms("Name"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Status")), "", sqlReaderTPForms("Status"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 3).Text = IIf(IsDBNull(sqlReaderTPForms("ContactPerson")), "", sqlReaderTPForms("ContactPerson"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ResStatus")), "", sqlReaderTPForms("ResStatus"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Group")), "", sqlReaderTPForms("Group"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Ward")), "", sqlReaderTPForms("Ward"))
                    ' The phone column joins the code and number with a hyphen when a code is
                    ' present, e.g. code 080 and number 5551234 give 080-5551234; otherwise only
                    ' the number is shown.
                    StdCode = IIf(IsDBNull(sqlReaderTPForms("StdCode")), "", sqlReaderTPForms("StdCode"))
                    If Trim(StdCode) <> "" Then
                        StdCode = StdCode + "-" + IIf(IsDBNull(sqlReaderTPForms("Phone")), "", sqlReaderTPForms("Phone"))
                    Else
                        StdCode = IIf(IsDBNull(sqlReaderTPForms("Phone")), "", sqlReaderTPForms("Phone"))
                    End If
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 7).Text = StdCode

                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 8).Text = IIf(IsDBNull(sqlReaderTPForms("CellNo")), "", sqlReaderTPForms("CellNo"))

                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 10).Text = IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Address3")), "", sqlReaderTPForms("Address3"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 12).Text = IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 14).Text = IIf(IsDBNull(sqlReaderTPForms("District")), "", sqlReaderTPForms("District"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 15).Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State"))
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 16).Text = IIf(IsDBNull(sqlReaderTPForms("PinCode")), "", sqlReaderTPForms("PinCode"))
                    ' WorkStatus is null for purchasers that have no status row in the LEFT JOIN
                    ' reports, and shows as empty text.
                    Me.sprReport_Sheet1.Cells(CntRowsSheet, 17).Text = IIf(IsDBNull(sqlReaderTPForms("WorkStatus")), "", sqlReaderTPForms("WorkStatus"))

                    ' Advances to the next row only after every column of this purchaser is
                    ' written.
                    CntRowsSheet = CntRowsSheet + 1
                Loop

            End If
        End If


        ' Every column is sized to its preferred width after all text is in place, so each width
        ' fits the longest content in its column.
        For Cnt = 0 To Me.sprReport_Sheet1.ColumnCount - 1
            Me.sprReport_Sheet1.Columns(Cnt).Width = Me.sprReport_Sheet1.Columns(Cnt).GetPreferredWidth
        Next

        ' Runs only on paths that reach the end of the procedure; the transaction branches return
        ' earlier.
        CustomizeReportStructure()
' Normal completion also passes through this label, so the cleanup runs on both the success and
' the error path. Closing an already closed SqlDataReader has no effect.
Exit_Handler:
        StrSql = Nothing : sqlCmdTPForms = Nothing : If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Exit Sub

Err_Handler:
        ' Logs the error description under the procedure name. Resume then jumps to the cleanup,
        ' so a failed query still has its reader closed.
        Errors.LogError(Err.Description, "FilterPurchaser", True)
        Resume Exit_Handler

    End Sub

End Class
