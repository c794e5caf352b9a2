' Fills the TDS bifurcation grid with one employee's monthly TDS records and keeps a running total
' in the grid's last row. Also prepares the datasets used for tax computation. Pay-scale and
' salary-structure data are fetched only while their datasets are empty, so they persist across
' calls. Earlier months' salary rows are reloaded on every call, and the current month's figures
' are appended from the payment summary grid. Both routines share form-level fields such as
' StrSql, sqlCmdTPForms and intRow, and open the connection through CheckDatabaseConnection before
' each command.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''pay employees


#Region "Load TDS Bifurcations"
    ''' <summary>
    ''' intSelectedRow indexes the employee grid, whose column 8 supplies the EmployeeID filter.
    ''' </summary>
    Private Sub LoadTDSBifurcations(ByVal intSelectedRow As Integer)
        Try
            ' Clears every row except the last, which holds totals; the next line clears only the
            ' totals row from column 2 onward, leaving its columns 0 and 1 intact.
            sprTDSBifurcations_Sheet1.ClearRange(0, 0, sprTDSBifurcations_Sheet1.RowCount - 1, sprTDSBifurcations_Sheet1.NonEmptyColumnCount, True)
            sprTDSBifurcations_Sheet1.ClearRange(sprTDSBifurcations_Sheet1.RowCount - 1, 2, 1, sprTDSBifurcations_Sheet1.ColumnCount, True)

            ' Rows with a missing or blank month name, a missing month number, or null or negative
            ' TDS are excluded. Ordering by MonthNo lists the months in sequence. FY is the first
            ' four characters of the financial year text.
            StrSql = "Select * From [Employee TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And FY=@FY And MonthName Is Not Null And MonthName <> ' ' And MonthNo Is Not Null  And TDSDeducted Is Not Null And TDSDeducted >=0 Order By MonthNo  "
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intSelectedRow, 8).Text.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Seeds the TDS total with 0. The other total columns start from cleared cells, which
            ' Val reads as 0.
            sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 2).Text = 0
            If sqlReaderTPForms.HasRows Then
                intRow = 0
                Do While sqlReaderTPForms.Read
                    sprTDSBifurcations_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("MonthName")), "", sqlReaderTPForms("MonthName"))
                    If Not IsDBNull(sqlReaderTPForms("TDSType")) Then
                        ' Maps the stored TDSType code to a label. An unmatched code leaves column
                        ' 1 blank, since it was cleared above.
                        Select Case sqlReaderTPForms("TDSType")
                            Case TDSType.Actual_Basis
                                sprTDSBifurcations_Sheet1.Cells(intRow, 1).Text = "Acutal - On Y to D"
                            Case TDSType.Estimated_Basis
                                sprTDSBifurcations_Sheet1.Cells(intRow, 1).Text = "Estimated Basis"
                            Case TDSType.ActualTDS_onGrossSalaryBasis
                                sprTDSBifurcations_Sheet1.Cells(intRow, 1).Text = "Actual - On Gross Salary"
                            Case TDSType.Customize_Type
                                sprTDSBifurcations_Sheet1.Cells(intRow, 1).Text = "Customize"
                        End Select
                    End If
                    sprTDSBifurcations_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("TDSDeducted")), 0, sqlReaderTPForms("TDSDeducted"))
                    sprTDSBifurcations_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                    sprTDSBifurcations_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("EducationCess")), 0, sqlReaderTPForms("EducationCess"))
                    ' Column 5 is the rounded sum of TDS, surcharge and cess; for example, 1000.4
                    ' + 0 + 40.02 = 1040.42 becomes 1040.
                    sprTDSBifurcations_Sheet1.Cells(intRow, 5).Text = Math.Round(Val(sprTDSBifurcations_Sheet1.Cells(intRow, 2).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 3).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 4).Text))
                    sprTDSBifurcations_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfPayment")), "", sqlReaderTPForms("DateOfPayment"))
                    ' Adds this row's columns 2 to 5 into the totals row, so the column 5 total is
                    ' a sum of already rounded row totals.
                    sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 2).Text = Val(sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 2).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 2).Text)
                    sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 3).Text = Val(sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 3).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 3).Text)
                    sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 4).Text = Val(sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 4).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 4).Text)
                    sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 5).Text = Val(sprTDSBifurcations_Sheet1.Cells(sprTDSBifurcations_Sheet1.RowCount - 1, 5).Text) + Val(sprTDSBifurcations_Sheet1.Cells(intRow, 5).Text)
                    intRow += 1
                    ' Inserts one row at intRow once the index reaches the sheet's row count, so
                    ' the next record has a row to write into.
                    If intRow >= sprTDSBifurcations_Sheet1.RowCount Then
                        sprTDSBifurcations_Sheet1.AddRows(intRow, 1)
                    End If
                Loop
            End If
        Catch ex As Exception
            ' Errors are logged under this routine's name; the grid keeps whatever rows were
            ' written before the failure.
            LogError(ex.Message, "LoadTDSBifurcations", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub
#End Region
#Region "Initialize Data Tables"
    ''' <summary>
    ''' ERow and the column indexes point into the payment summary grid of
    ''' frmDeductorWiseEmployeepaymentStructure. MonthID is the month being computed.
    ''' </summary>
    Public Sub InitializeTables(ByVal MonthID As Integer, ByVal strFinancialYear As String, ByVal lnEmployeeID As Long, ByVal intGroassSalaryColumn As Integer, ByVal intPFCOlumn As Integer, ByVal intPTColumn As Integer, ByVal dblCommission As Double, ByVal dblhousingLoanPrinciple As Double, ByVal ERow As Integer, ByVal lnAssesseeNo As Long, ByVal strSalMonth As String)
        Dim intColumns As Integer
        Dim dtrnewCalculatedData As DataRow
        ' The flag is reset on every call and set only when the features table holds the encrypted
        ' feature ID; both sides of the comparison pass through EncryptString.
        blnFBPActivated = False
        Dim foundRows() As DataRow
        foundRows = FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("5") & "'")
        If foundRows.Length > 0 Then
            blnFBPActivated = True
        End If
        ' Pay scales are needed only in the actual-on-gross-salary mode. For each employee they
        ' use the latest AY not after the given year, newest month first, with SurchargeApplicable
        ' added as a constant 0.
        If blnActualTDSOnGrossSalary = True Then
            If dsPAYScale.Tables.Count = 0 Then
                StrSql = " Select * ,SurchargeApplicable = 0 From [Deductor Salray Detail] A  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.AY=(Select Max(AY) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=A.EmployeeID And AY<=@FY) Order By EmployeeID,MonthNo DESC"
                CheckDatabaseConnection()
                adPAYScale = New SqlDataAdapter(StrSql, cnTpForms)
                adPAYScale.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                adPAYScale.Fill(dsPAYScale, "EmployeesPayScale")
            End If
        End If
        ' Takes the latest structure year not after the given year and joins exempt details on
        ' head name and year. It drops flexible benefits heads (compared in upper case), heads
        ' flagged DonotInCludeInTaxComputation, and null or empty heads.
        If dsSalaryStructure.Tables.Count = 0 Then
            StrSql = " Select A.*,B.* From [Deductor Salary Structure] A  LEFT JOIN  (Select ExemptStatus,ExemptIncomeName,ExemptIncomePercentage,ExemptIncome,FY " & _
                " From [Salary Exempt Details]  Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " ) B  On A.SalaryDetails=B.ExemptIncomeName And A.FinancialYear=B.FY Where  A. AssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & "  And A.FinancialYear = (Select Max(FinancialYear) From  [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And FinancialYear<=@FY) And  Upper(A.SalaryDetails)<>'FLEXIBLE BENEFITS' And A.DonotInCludeInTaxComputation Is Null And A.SalaryDetails Is Not Null And A.SalaryDetails <> '' "
            CheckDatabaseConnection()
            adSalaryStructure = New SqlDataAdapter(StrSql, cnTpForms)
            adSalaryStructure.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
            adSalaryStructure.Fill(dsSalaryStructure, "SalaryStructure")
        End If
        adSalaryCalculated = Nothing
        ' Clear empties the cached table, so Fill does not append this employee's months to the
        ' previous call's rows. Only months before MonthID are loaded, newest first.
        dsSalaryCalculated.Clear()
        StrSql = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And MonthID <" & MonthID.ToString & " And EmployeeID=" & lnEmployeeID.ToString & " Order By MonthID DESC"
        CheckDatabaseConnection()
        adSalaryCalculated = New SqlDataAdapter(StrSql, cnTpForms)
        adSalaryCalculated.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
        adSalaryCalculated.Fill(dsSalaryCalculated, "SalaryCalculated")

        ' Builds the current month's row from the grid. Header row 1 text must match a column name
        ' in Monthly Salary Details, or Item throws. The gross salary column is skipped, and PF
        ' and PT are stored under fixed names below.
        dtrnewCalculatedData = dsSalaryCalculated.Tables(0).NewRow()
        For intColumns = 6 To intGroassSalaryColumn - 1
            dtrnewCalculatedData.Item(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumns).Text) = Val(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.Cells(ERow, intColumns).Text)
        Next
        For intColumns = intGroassSalaryColumn + 1 To intPFCOlumn - 1
            dtrnewCalculatedData.Item(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intColumns).Text) = Val(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.Cells(ERow, intColumns).Text)
        Next
        dtrnewCalculatedData.Item("DeductorAssesseeNo") = intDeductorAssesseeNo.ToString
        dtrnewCalculatedData.Item("FY") = Microsoft.VisualBasic.Left(strFinancialYear, 4)
        dtrnewCalculatedData.Item("SalMonth") = strSalMonth
        dtrnewCalculatedData.Item("RentPaid") = frmDeductorWiseEmployeepaymentStructure.dblRentPaid
        dtrnewCalculatedData.Item("PF") = Val(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.Cells(ERow, intPFCOlumn).Text)
        dtrnewCalculatedData.Item("PT") = Val(frmDeductorWiseEmployeepaymentStructure.sprpaymentSummary_Sheet1.Cells(ERow, intPTColumn).Text)
        dtrnewCalculatedData.Item("HousingLoanPrinciple") = dblhousingLoanPrinciple
        dtrnewCalculatedData.Item("SpecialCommission") = dblCommission
        dtrnewCalculatedData.Item("EmployeeID") = lnEmployeeID
        dtrnewCalculatedData.Item("MonthID") = MonthID
        ' The row is added only in memory and is not saved to the database here.
        dsSalaryCalculated.Tables(0).Rows.Add(dtrnewCalculatedData)
        ' AY is the last four characters of the financial year text, whereas FY above uses the
        ' first four.
        StrSql = "Select Heads From [IncomeHeads] Where AssesseeNo=" & lnAssesseeNo.ToString & " And AY=@AY"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(strFinancialYear, 4))
        ' A timeout of 0 makes the command wait without limit.
        sqlCmdTPForms.CommandTimeout = 0
        ' ExecuteScalar returns Nothing only when no row matches, so an existing row with a null
        ' Heads value does not trigger the insert. A missing row is created with Heads set to 1.
        If sqlCmdTPForms.ExecuteScalar Is Nothing Then
            sqlCmdTPForms = Nothing
            StrSql = "Insert Into [IncomeHeads] (AssesseeNo,AY,Heads) Values (" & lnAssesseeNo.ToString & ",@AY,1)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(strFinancialYear, 4))
            sqlCmdTPForms.ExecuteNonQuery()
        End If
    End Sub
#End Region
End Class
