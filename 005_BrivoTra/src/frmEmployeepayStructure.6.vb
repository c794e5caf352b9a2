' Fills the pay-structure form's month combo box and increment list from the deductor's
' financial-year range settings. LoadMonthCombo reads the newest settings row whose FinancialYear
' is not later than the year chosen in cboFinancialYear. It copies that row's month start, month
' end and month-of values into form-level fields. If the starting month is MAR or APR, it rebuilds
' cboMonth as "All" plus twelve months from that month, and appends the same months to
' lstIncrement.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the form's shared command and reader fields, so it expects cnTpForms to be reachable
    ''' through CheckDatabaseConnection.
    ''' </summary>
    Private Sub LoadMonthCombo()
        Try
            cboMonth.ForeColor = Color.BlueViolet
            cboMonth.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            ' lstIncrement is not cleared first, so these two fixed choices and any month names
            ' are appended after whatever the list already holds.
            lstIncrement.Items.Add("After 3 Months")
            lstIncrement.Items.Add("After 6 Months")
            ' These defaults remain in place when no settings row is found or the query throws.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            ' The subquery picks the greatest FinancialYear at or below the parameter. For
            ' example, with rows for 2008 and 2010 and a selected year of 2011, the 2010 row is
            ' read. The assessee number is concatenated into the text, while the year is passed as
            ' a parameter.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & _
         " And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & _
         " And FinancialYear<=@FinancialYear )"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' Only the first four characters of the selected year are used, so "2011-12" becomes
            ' "2011".
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then
                ' A DBNull column falls back to the same default that was set above, so a
                ' partially filled row still yields usable values.
                strMonthStart = CStr(IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom")))
                strMonthEnd = CStr(IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT")))
                MonthStartStatuas = CInt(IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF")))
                If Not IsDBNull(sqlReaderTPForms("StartingYear")) Then
                    ' Only MAR and APR rebuild cboMonth. Any other value keeps the existing combo
                    ' items and just sets intMonthRange.
                    Select Case sqlReaderTPForms("StartingYear")
                        Case "MAR"
                            Me.cboMonth.Items.Clear()
                            cboMonth.Items.Add("All")
                            ' intMonthRange is 1 for a March start and 2 for an April start. In
                            ' both cases the twelve months run in calendar order from the starting
                            ' month.
                            intMonthRange = 1
                            cboMonth.Items.Add("MAR")
                            lstIncrement.Items.Add("MAR")
                            cboMonth.Items.Add("APR")
                            lstIncrement.Items.Add("APR")
                            cboMonth.Items.Add("MAY")
                            lstIncrement.Items.Add("MAY")
                            cboMonth.Items.Add("JUN")
                            lstIncrement.Items.Add("JUN")
                            cboMonth.Items.Add("JUL")
                            lstIncrement.Items.Add("JUL")
                            cboMonth.Items.Add("AUG")
                            lstIncrement.Items.Add("AUG")
                            cboMonth.Items.Add("SEP")
                            lstIncrement.Items.Add("SEP")
                            cboMonth.Items.Add("OCT")
                            lstIncrement.Items.Add("OCT")
                            cboMonth.Items.Add("NOV")
                            lstIncrement.Items.Add("NOV")
                            cboMonth.Items.Add("DEC")
                            lstIncrement.Items.Add("DEC")
                            cboMonth.Items.Add("JAN")
                            lstIncrement.Items.Add("JAN")
                            cboMonth.Items.Add("FEB")
                            lstIncrement.Items.Add("FEB")
                        Case "APR"
                            Me.cboMonth.Items.Clear()
                            intMonthRange = 2
                            cboMonth.Items.Add("All")
                            cboMonth.Items.Add("APR")
                            lstIncrement.Items.Add("APR")
                            cboMonth.Items.Add("MAY")
                            lstIncrement.Items.Add("MAY")
                            cboMonth.Items.Add("JUN")
                            lstIncrement.Items.Add("JUN")
                            cboMonth.Items.Add("JUL")
                            lstIncrement.Items.Add("JUL")
                            cboMonth.Items.Add("AUG")
                            lstIncrement.Items.Add("AUG")
                            cboMonth.Items.Add("SEP")
                            lstIncrement.Items.Add("SEP")
                            cboMonth.Items.Add("OCT")
                            lstIncrement.Items.Add("OCT")
                            cboMonth.Items.Add("NOV")
                            lstIncrement.Items.Add("NOV")
                            cboMonth.Items.Add("DEC")
                            lstIncrement.Items.Add("DEC")
                            cboMonth.Items.Add("JAN")
                            lstIncrement.Items.Add("JAN")
                            cboMonth.Items.Add("FEB")
                            lstIncrement.Items.Add("FEB")
                            cboMonth.Items.Add("MAR")
                            lstIncrement.Items.Add("MAR")
                        ' An unrecognised StartingYear is treated like the March range, but the
                        ' combo box is left as it was.
                        Case Else
                            intMonthRange = 1
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Failures are logged rather than rethrown, so the form continues with the default
            ' month values.
            LogError(ex.Message, "LoadMonthCombo", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            ' This runs on every exit path, releasing the shared reader so the connection can
            ' serve later commands.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub
End Class
