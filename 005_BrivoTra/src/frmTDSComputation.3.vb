' Fills the employee TDS grid for the chosen financial year. It reads employees joined to their
' saved TDS computation rows, filtered by the form's branch, department, class and working-at
' choices and by the organisation screen's selection. Each kept row gets identity fields, saved
' estimated or actual tax amounts and deduction figures, while dblActualTDS and dblTDSDeducted
' hold the per-row actual and already-deducted amounts under the same row index. Employees with no
' saved estimate or actual figure but with a pay scale row get tax computed through CalculateTax
' or CalculateTaxUnderSec115BAC, and their row indexes are collected in
' EmpForThoseTaxComputedFromPayScale. The method relies on dsTDSDeducted and dsPAYScale being
' loaded beforehand and on the shared connection cnTPForms.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch. blnDataLoading is True for the whole load and is reset in
    ''' Finally even if the load fails.
    ''' </summary>
    Private Sub LoadEmployeeAndTheirTDSDetails()
        Try
            Me.Cursor = Cursors.WaitCursor
            blnDataLoading = True
            Dim recCount As Integer = 0
            Dim blnTaxDetailsDeleted As Boolean
            Dim da As New SqlDataAdapter
            Dim ds As New DataSet
            Dim EmployeeName As String = ""
            Dim strLeavingDate As String = ""
            ' April 1 of the year taken from the first four characters of the financial year text.
            ' DateValue parses the string under the current culture. It is used only as the
            ' reference date passed to CheckSeniorCitizen.
            Dim dtYearEndDate As Date = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

            ' Both arrays start with two slots (indexes 0 and 1), all zero, and are grown inside
            ' the loop with ReDim Preserve as rows are added.
            ReDim dblActualTDS(1)
            ReDim dblTDSDeducted(1)
            EmpForThoseTaxComputedFromPayScale = New ArrayList
            EmpForThoseTaxComputedFromPayScale.Clear()

            ' Setting RowCount to 0 first drops every existing row and its contents. The 10 fresh
            ' rows are then grown one at a time inside the loop and trimmed at the end.
            sprEmployeeTDSSheet_Sheet1.RowCount = 0
            sprEmployeeTDSSheet_Sheet1.RowCount = 10
            blnTaxDetailsDeleted = True

            ' A reader left open from an earlier call must be closed first, since a SqlConnection
            ' without multiple active result sets cannot run a new reader while another is open.
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If


            ' The left outer join keeps every matching employee even without a saved TDS row for
            ' @FY; in that case all B columns come back as DBNull. Join dates are read as
            ' dd/mm/yyyy (style 103). With a March month start the cut-off is 28 February of the
            ' closing year, otherwise 31 March, so employees joining after it are left out.
            If strMonthStart = "MAR" Then
                StrSql = "Select A.* ,B.* From [EmployeeInfo] A LEFT OUTER JOIN " & _
                        " (Select EmployeeID AS TDSID,IsOptForNewTaxSlabUnderSec115BAC,EstimateTDSType,EstimatesTDSMonth,EstimatedTDSValue,YtoDTDSValue,YtoDTDSType, FY,TDSToPay,GrossSalary,ExempUs10,Investment80CCE,OtherDeduction,Dedus16iii,ReliefUs89,LossFromHPandOtherIncome, Valueofperquisites,ProfitinLieu,EntAll,TAX,Surcharge,EC,StandardDeduction" & _
                        " From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And " & _
                        " FY=@FY) B On A.EmployeeID=B.TDSID" & _
                        " Where  A.JoinDate Is Not Null  And A.JoinDate <> '' And A.DeductorId=" & intDeductorId.ToString & " And convert(datetime,A.JoinDate,103)<=convert(datetime,'28/02/' + @ToYear,103) "
            Else
                StrSql = "Select A.* ,B.* From [EmployeeInfo] A LEFT OUTER JOIN " & _
                        " (Select EmployeeID AS TDSID,IsOptForNewTaxSlabUnderSec115BAC,EstimateTDSType,EstimatesTDSMonth,EstimatedTDSValue,YtoDTDSValue,YtoDTDSType, FY,TDSToPay,GrossSalary,ExempUs10,Investment80CCE,OtherDeduction,Dedus16iii,ReliefUs89,LossFromHPandOtherIncome, Valueofperquisites,ProfitinLieu,EntAll,TAX,Surcharge,EC,StandardDeduction" & _
                        " From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And " & _
                        " FY=@FY) B On A.EmployeeID=B.TDSID" & _
                        " Where  A.JoinDate Is Not Null  And A.JoinDate <> '' And A.DeductorId=" & intDeductorId.ToString & " And convert(datetime,A.JoinDate,103)<=convert(datetime,'31/03/' + @ToYear,103) "

            End If
            ' Show_R keeps rows where ERUA is 1 or null, and Show_U keeps only ERUA = 0. Any other
            ' setting adds no condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    StrSql = StrSql & " And A.ERUA=0"
            End Select

            ' Index -1 or 0 means all branches. In that case, users other than ADMIN are limited
            ' to the branches listed for them in UserBranchPermission, unless office type index 2
            ' is selected on the organisation screen. A specific branch is matched
            ' case-insensitively through Upper() against the upper-cased @Branch.
            Select Case cboBranch.SelectedIndex
                Case -1, 0 'All
                    If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                        StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    Else
                        StrSql = StrSql
                    End If

                Case Else
                    StrSql = StrSql & " And Upper(A.Branch)=@Branch"
            End Select
            ' The department, class and working-at filters follow the same rule: index -1 or 0
            ' adds nothing, and any other index adds an upper-case equality test against the
            ' matching parameter.
            Select Case cboDepartment.SelectedIndex
                Case -1, 0 'All
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.Department)=@Department"
            End Select
            Select Case cboClass.SelectedIndex
                Case -1, 0 'All
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.Class)=@Class"
            End Select
            Select Case cboWorkingAT.SelectedIndex
                Case -1, 0 'All
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.WorkingAt)=@WorkingAt"
            End Select
            ' Code order takes precedence over serial-number order. With neither flag set, rows
            ' are listed by first name.
            If blnAlwaysSortEmployeeByCode = True Then
                StrSql = StrSql & " Order By A.EmpID"
            ElseIf blnSortEmployeeBySrNo = True Then
                StrSql = StrSql & " Order By A.SrNo"
            Else
                StrSql = StrSql & " Order By A.FirstName"
            End If
            CheckDatabaseConnection()

            ' All seven parameters are supplied whatever conditions were appended, each string
            ' upper-cased to match the Upper() comparisons. @FY is the first four characters of
            ' the year text and @ToYear the last four. A CommandTimeout of 0 lets the query run
            ' with no time limit.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTPForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@ToYear", Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Class", UCase(cboClass.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@WorkingAt", UCase(cboWorkingAT.Text))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then
                recCount = 0
                Do While sqlReaderTPForms.Read
                    ' Keeps at least one spare row beyond the one being written: with 10 rows,
                    ' writing row index 9 first raises the count to 11. The surplus is cut off
                    ' after the loop.
                    If recCount >= sprEmployeeTDSSheet_Sheet1.RowCount - 1 Then
                        sprEmployeeTDSSheet_Sheet1.RowCount = sprEmployeeTDSSheet_Sheet1.RowCount + 1
                    End If

                    ' Reset for every record read. A saved estimate, a new-regime choice or an
                    ' actual figure sets it back to True, which later marks column 0's Tag with 1.
                    blnTaxDetailsDeleted = False
                    strLeavingDate = IIf(IsDBNull(sqlReaderTPForms("LeavingDate")) = True, "", sqlReaderTPForms("LeavingDate"))
                    ' Employees with no valid leaving date, or with one after dtYearStartDate, are
                    ' shown. Others are skipped without advancing recCount, so the next kept
                    ' employee reuses the same grid row.
                    If IsDate(strLeavingDate) = False OrElse DateValue(strLeavingDate) > dtYearStartDate Then
                        ' Name parts are joined with single spaces, so a missing middle name
                        ' leaves a double space.
                        EmployeeName = IIf(IsDBNull(sqlReaderTPForms("FirstName")) = True, "", sqlReaderTPForms("FirstName"))
                        EmployeeName = EmployeeName & " " & IIf(IsDBNull(sqlReaderTPForms("MiddleName")) = True, "", sqlReaderTPForms("MiddleName"))
                        EmployeeName = EmployeeName & " " & IIf(IsDBNull(sqlReaderTPForms("LastName")) = True, "", sqlReaderTPForms("LastName"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 0).Text = EmployeeName
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text = sqlReaderTPForms("EmployeeID")
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 22).Text = IIf(IsDBNull(sqlReaderTPForms("PAN")) = True, "", sqlReaderTPForms("PAN"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 23).Text = IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, "", sqlReaderTPForms("DOB"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 24).Text = IIf(IsDBNull(sqlReaderTPForms("Sex")) = True, "", sqlReaderTPForms("Sex"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 25).Text = IIf(IsDBNull(sqlReaderTPForms("City")) = True, "", sqlReaderTPForms("City"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 26).Text = sqlReaderTPForms("AssesseeNo")
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 27).Text = IIf(IsDBNull(sqlReaderTPForms("LeavingDate")) = True, "", sqlReaderTPForms("LeavingDate"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 28).Text = IIf(IsDBNull(sqlReaderTPForms("JoinDate")) = True, "", sqlReaderTPForms("JoinDate"))

                        ' Column 29 holds the physically-handicapped flag (False when null). Its
                        ' Tag carries the branch, class, group or designation chosen by
                        ' FormulaDefinitionParameter; any other setting leaves the Tag unset.
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 29).Value = IIf(IsDBNull(sqlReaderTPForms("PhysicallyHandicapped")) = True, False, sqlReaderTPForms("PhysicallyHandicapped"))
                        Select Case FormulaDefinitionParameter
                            Case FormulaFilterParameter.Branch
                                sprEmployeeTDSSheet_Sheet1.Cells(recCount, 29).Tag = IIf(IsDBNull(sqlReaderTPForms("Branch")) = True, "", sqlReaderTPForms("Branch"))
                            Case FormulaFilterParameter.[Class]
                                sprEmployeeTDSSheet_Sheet1.Cells(recCount, 29).Tag = IIf(IsDBNull(sqlReaderTPForms("Class")) = True, "", sqlReaderTPForms("Class"))
                            Case FormulaFilterParameter.Group
                                sprEmployeeTDSSheet_Sheet1.Cells(recCount, 29).Tag = IIf(IsDBNull(sqlReaderTPForms("Group")) = True, "", sqlReaderTPForms("Group"))
                            Case FormulaFilterParameter.Designation
                                sprEmployeeTDSSheet_Sheet1.Cells(recCount, 29).Tag = IIf(IsDBNull(sqlReaderTPForms("Designation")) = True, "", sqlReaderTPForms("Designation"))
                        End Select

                        ' Two button cell types are made per row so that column 7 (actual
                        ' year-to-date TDS) and column 9 (TDS already deducted) each show their
                        ' own amount as button text.
                        Dim BtnCellType As New FarPoint.Win.Spread.CellType.ButtonCellType
                        Dim BtnCellType1 As New FarPoint.Win.Spread.CellType.ButtonCellType

                        BtnCellType.Text = Nothing
                        BtnCellType.ButtonColor = Color.FromArgb(195, 225, 255)

                        BtnCellType1.Text = Nothing
                        BtnCellType1.ButtonColor = Color.FromArgb(195, 225, 255)

                        ' ReDim Preserve to recCount + 1 gives recCount + 2 slots. For example, at
                        ' recCount 2 with length 2 the array becomes indexes 0 to 3, keeping
                        ' earlier values and adding zeros.
                        If recCount >= dblTDSDeducted.Length Then
                            ReDim Preserve dblTDSDeducted(recCount + 1)
                        End If
                        ' The first column of the first dsTDSDeducted row for this EmployeeID is
                        ' taken as the deducted amount (0 when null). It becomes column 9's button
                        ' text and this row's dblTDSDeducted entry. Without a match the slot stays
                        ' 0.
                        If dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "").Length > 0 Then
                            BtnCellType1.Text = IIf(IsDBNull(dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "")(0).ItemArray(0)) = True, 0, dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "")(0).ItemArray(0))
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 9).CellType = BtnCellType1
                            dblTDSDeducted(recCount) = BtnCellType1.Text
                        End If
                        ' A saved estimated-basis type ticks column 2 and fills months (column 3),
                        ' estimated TDS (column 4) and the balance in column 10; for example, an
                        ' estimate of 50000 with 20000 deducted shows 30000. A null type is
                        ' treated as -1, which matches no case.
                        If IIf(IsDBNull(sqlReaderTPForms("EstimateTDSType")) = True, -1, sqlReaderTPForms("EstimateTDSType")) = TDSType.Estimated_Basis Then
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 2).Value = True
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms("EstimatesTDSMonth")) = True, 0, sqlReaderTPForms("EstimatesTDSMonth"))
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms("EstimatedTDSValue")) = True, 0, sqlReaderTPForms("EstimatedTDSValue"))
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 10).Text = Val(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 4).Text) - dblTDSDeducted(recCount)

                            blnTaxDetailsDeleted = True
                        End If

                        ' A null flag becomes an empty string, and Val of that is 0, so the
                        ' new-regime tick in column 1 is cleared.
                        If Val(sqlReaderTPForms("IsOptForNewTaxSlabUnderSec115BAC").ToString) = 1 Then
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 1).Value = True
                            blnTaxDetailsDeleted = True
                        Else
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 1).Value = False
                        End If

                        If recCount >= dblActualTDS.Length Then
                            ReDim Preserve dblActualTDS(recCount + 1)
                        End If

                        ' Actual_Basis ticks column 5 and ActualTDS_onGrossSalaryBasis ticks
                        ' column 6. Either one puts the saved year-to-date value on column 7's
                        ' button and in dblActualTDS, then recomputes column 10 as actual minus
                        ' deducted, replacing any estimated balance written above.
                        If IIf(IsDBNull(sqlReaderTPForms("YtoDTDSType")) = True, -1, sqlReaderTPForms("YtoDTDSType")) = TDSType.Actual_Basis Then
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 5).Value = True
                            BtnCellType.Text = IIf(IsDBNull(sqlReaderTPForms("YtoDTDSValue")) = True, 0, sqlReaderTPForms("YtoDTDSValue"))
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 7).CellType = BtnCellType
                            dblActualTDS(recCount) = BtnCellType.Text
                            blnTaxDetailsDeleted = True
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 10).Text = dblActualTDS(recCount) - dblTDSDeducted(recCount)
                        ElseIf IIf(IsDBNull(sqlReaderTPForms("YtoDTDSType")) = True, -1, sqlReaderTPForms("YtoDTDSType")) = TDSType.ActualTDS_onGrossSalaryBasis Then
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 6).Value = True
                            BtnCellType.Text = IIf(IsDBNull(sqlReaderTPForms("YtoDTDSValue")) = True, 0, sqlReaderTPForms("YtoDTDSValue"))
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 7).CellType = BtnCellType
                            dblActualTDS(recCount) = BtnCellType.Text
                            blnTaxDetailsDeleted = True
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 10).Text = dblActualTDS(recCount) - dblTDSDeducted(recCount)
                        End If

                        ' Columns 12 to 21 take the saved salary, exemption, deduction, perquisite
                        ' and relief figures, with 0 for nulls. Column 12's Tag keeps the standard
                        ' deduction.
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 12).Text = IIf(IsDBNull(sqlReaderTPForms("GrossSalary")) = True, 0, sqlReaderTPForms("GrossSalary"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 12).Tag = IIf(IsDBNull(sqlReaderTPForms("StandardDeduction")) = True, 0, sqlReaderTPForms("StandardDeduction"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 13).Text = IIf(IsDBNull(sqlReaderTPForms("ExempUs10")) = True, 0, sqlReaderTPForms("ExempUs10"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 14).Text = IIf(IsDBNull(sqlReaderTPForms("LossFromHPandOtherIncome")) = True, 0, sqlReaderTPForms("LossFromHPandOtherIncome"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 15).Text = IIf(IsDBNull(sqlReaderTPForms("Investment80CCE")) = True, 0, sqlReaderTPForms("Investment80CCE"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 16).Text = IIf(IsDBNull(sqlReaderTPForms("OtherDeduction")) = True, 0, sqlReaderTPForms("OtherDeduction"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 17).Text = IIf(IsDBNull(sqlReaderTPForms("Dedus16iii")) = True, 0, sqlReaderTPForms("Dedus16iii"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 18).Text = IIf(IsDBNull(sqlReaderTPForms("EntAll")) = True, 0, sqlReaderTPForms("EntAll"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 19).Text = IIf(IsDBNull(sqlReaderTPForms("Valueofperquisites")) = True, 0, sqlReaderTPForms("Valueofperquisites"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 20).Text = IIf(IsDBNull(sqlReaderTPForms("ProfitinLieu")) = True, 0, sqlReaderTPForms("ProfitinLieu"))
                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 21).Text = IIf(IsDBNull(sqlReaderTPForms("ReliefUs89")) = True, 0, sqlReaderTPForms("ReliefUs89"))

                        If blnTaxDetailsDeleted = True Then
                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 0).Tag = 1
                        End If

                        ' Only rows with neither an estimate nor an actual figure ticked fall back
                        ' to the pay scale, and only when dsPAYScale has a row for the employee.
                        If Not sprEmployeeTDSSheet_Sheet1.Cells(recCount, 2).Value And Not (sprEmployeeTDSSheet_Sheet1.Cells(recCount, 5).Value Or sprEmployeeTDSSheet_Sheet1.Cells(recCount, 6).Value = True) Then
                            If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "").Length > 0 Then
                                Dim blnIsSeniorCitizen As Boolean = False
                                Dim blnIsSeniorCitizenCriteriaCompleted As Boolean = False

                                ' Without a parsable date of birth the employee is treated as not
                                ' a senior citizen. Both flags are then passed to the tax
                                ' calculation along with the sex from column 24 and the row index.
                                If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 23).Text) = True Then
                                    blnIsSeniorCitizen = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 23).Text), dtYearEndDate, blnIsSeniorCitizenCriteriaCompleted)
                                End If
                                ' The new-regime tick in column 1 decides between
                                ' CalculateTaxUnderSec115BAC and CalculateTax. The result goes
                                ' into column 4 as the estimated tax.
                                If sprEmployeeTDSSheet_Sheet1.Cells(recCount, 1).Value = True Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(recCount, 4).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(recCount, 24).Text, blnIsSeniorCitizen, recCount, blnIsSeniorCitizenCriteriaCompleted)
                                Else
                                    sprEmployeeTDSSheet_Sheet1.Cells(recCount, 4).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(recCount, 8).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(recCount, 24).Text, blnIsSeniorCitizen, recCount, blnIsSeniorCitizenCriteriaCompleted)
                                End If
                                ' Ticking column 2 makes the row count as estimated basis from
                                ' here on. blnSaveTDSFromPayScale records that at least one row
                                ' was filled from the pay scale.
                                sprEmployeeTDSSheet_Sheet1.Cells(recCount, 2).Value = True
                                blnSaveTDSFromPayScale = True
                                ' Months in column 3 come from the joining date and are set only
                                ' when that date parses. A join year before the start year gives
                                ' 12, and a join year after the end year gives 0.
                                If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 28).Text) = True Then
                                    Dim dtJoiningDate As Date = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 28).Text)
                                    If Year(dtJoiningDate) < CDbl(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) Then
                                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = 12
                                    ElseIf Year(dtJoiningDate) > CDbl(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                                        sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = 0
                                    ElseIf strMonthStart = "MAR" Then
                                        If Month(dtJoiningDate) >= 3 And Month(dtJoiningDate) <= 12 Then
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = IIf((13 - (Month(dtJoiningDate) - 2)) >= 9, 9, (13 - (Month(dtJoiningDate) - 2)))
                                        ElseIf (Month(dtJoiningDate) >= 1 And Month(dtJoiningDate) <= 2) And Year(dtJoiningDate) = CDbl(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = (13 - (Month(dtJoiningDate) + 10))
                                        Else
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = 12
                                        End If
                                    Else
                                        ' With an April start, April to December gives 16 minus
                                        ' the month, capped at 9 (July 9, September 7, December
                                        ' 4). January to March of the closing year gives 4 minus
                                        ' the month (3, 2, 1), and any other date gives 12.
                                        If Month(dtJoiningDate) >= 4 And Month(dtJoiningDate) <= 12 Then
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = IIf((13 - (Month(dtJoiningDate) - 3)) >= 9, 9, (13 - (Month(dtJoiningDate) - 3)))
                                        ElseIf (Month(dtJoiningDate) >= 1 And Month(dtJoiningDate) <= 3) And Year(dtJoiningDate) = CDbl(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Then
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = (13 - (Month(dtJoiningDate) + 9))
                                        Else
                                            sprEmployeeTDSSheet_Sheet1.Cells(recCount, 3).Text = 12
                                        End If
                                    End If
                                    ' Rows whose computed tax is zero or more are recorded by row
                                    ' index, and only when the joining date parsed. A non-numeric
                                    ' result reads as 0 through Val and is still added.
                                    If Val(sprEmployeeTDSSheet_Sheet1.Cells(recCount, 4).Text) >= 0 Then
                                        EmpForThoseTaxComputedFromPayScale.Add(recCount)
                                    End If
                                End If
                            End If
                        End If
                        ' recCount advances only for shown employees, so it is both the next row
                        ' index and, after the loop, the number of rows kept.
                        recCount = recCount + 1
                    End If
                Loop
            End If


            ' Trims the spare rows. With no records, or with every employee skipped, the grid ends
            ' empty.
            sprEmployeeTDSSheet_Sheet1.RowCount = recCount

            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()

        Catch ex As Exception
            ' Any failure is logged with the method name, and the partly filled grid is left as it
            ' is.
            Errors.LogError(ex.Message, "LoadEmployeeAndTheirTDSDetails", True)
        Finally
            ' Finally runs on both success and failure, so the reader is closed, the cursor
            ' restored and blnDataLoading cleared either way.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
            blnDataLoading = False
        End Try

    End Sub
End Class
