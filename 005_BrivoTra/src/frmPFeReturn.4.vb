' Fills the provident-fund grid for the selected deductor, financial year and month, with one row
' per employee whose monthly salary record shows a PF deduction above zero. A single query joins
' those salary rows to the employee master and to per-employee PF account details. Each result row
' is written into fixed grid columns: wages, the wage base subject to the fund, and contribution
' shares that depend on age and a 6500 ceiling. Joining and leaving details are also written when
' those dates fall in the selected month. The deductor, year, month and start-date fields must be
' filled before the call.
Imports System.Math
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    Private Sub LoadEmpPFDetails()
        Dim objDs As New DataSet
        Dim objAdp As New SqlDataAdapter
        Dim objDr As DataRow
        ' Holds the employee's age in years, not wages, and is reset for each row; a DOB 30 months
        ' before the start date gives 2.5.
        Dim dblWagesPF As Double = 0

        ' The WHERE on p.DeductorId turns the right join back into a match, so salary rows without
        ' an employee record drop out. The left join keeps employees with no PF account details,
        ' whose PF columns come back as DBNull. FullName collapses the double space left by an
        ' empty middle name into one space.
        StrSql = "select A.*,B.* from " & _
                 " (  select IsNull(p.DOB,'')as DOB,p.EmployeeId,Replace(IsNull(ltrim(rtrim(FirstName)),'') + ' ' + IsNull(ltrim(rtrim(MiddleName)),'') + ' ' + IsNull(ltrim(rtrim(LastName)),''),'  ',' ') as FullName " & _
                 " ,p.FatherName,p.JoinDate,p.Sex,p.LeavingDate,q.* from [EmployeeInfo] p " & _
                 " Right Join (Select EmployeeId as EmpId,Round(Wages,0) as Wages From [Monthly Salary Details] " & _
                 " Where DeductorAssesseeNo= @AssesseeNo And FY=@FY And  Upper(SalMonth)=@SalMonth And PF > 0 And PF Is Not Null " & _
                 " And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = @DeductorId) )q " & _
                 " on p.EmployeeId = q.EmpId where p.DeductorId = @DeductorId " & _
                 " ) as A " & _
                 " Left Join " & _
                 " (select * from [Employee PFVPF Details] where DeductorAssesseeNo = @AssesseeNo) as B " & _
                 " on A.EmployeeId =  B.EmployeeID order by FullName"

        objAdp = New SqlDataAdapter(StrSql, cnTpForms)
        ' FY takes the first four characters of the financial-year text. The month text must be
        ' uppercase, because the query uppercases the stored month before comparing.
        objAdp.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo.ToString)
        objAdp.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        objAdp.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        objAdp.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId.ToString)
        objDs.Clear()
        objAdp.Fill(objDs, "PFDetails")
        ' An empty result shows a message and returns before any grid cell is touched.
        If objDs.Tables(0).Rows.Count = 0 Then
            MsgBox("Salary Details is not present for this Month")
            Exit Sub
        End If
        Try
            For intCnt As Integer = 0 To objDs.Tables(0).Rows.Count - 1

                Me.Cursor = Cursors.WaitCursor
                ' Keeps one spare row after the last filled row: with RowCount 1, row 0 grows it
                ' to 2, and with RowCount 10, row 9 grows it to 11.
                If intCnt >= (sprPF_Sheet1.RowCount - 1) Then
                    sprPF_Sheet1.RowCount = sprPF_Sheet1.RowCount + 1
                End If

                objDr = objDs.Tables(0).Rows(intCnt)
                dblWagesPF = 0
                ' A missing DOB becomes today, so the age comes out near zero and the employee
                ' counts as under 58. DateDiff counts month boundaries and ignores days: a DOB of
                ' 20 Mar 1960 with a start date of 1 Mar 2018 gives 696 months, which is exactly
                ' 58.
                If (IIf(IsDBNull(objDr("DOB")), Date.Now, objDr("DOB"))) <> Nothing Then
                    If IsDate(IIf(IsDBNull(objDr("DOB")), Date.Now, objDr("DOB"))) Then
                        dblWagesPF = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(objDr("DOB")), Date.Now, objDr("DOB"))), CDate(mskDateFrom.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                    End If
                End If

                ' Columns 0 to 2 take the account number, name and rounded wages; nulls become
                ' blank or 0.
                sprPF_Sheet1.Cells(intCnt, 0).Text = IIf(IsDBNull(objDr("PFAccountNo")), "", objDr("PFAccountNo"))
                sprPF_Sheet1.Cells(intCnt, 1).Text = IIf(IsDBNull(objDr("FullName")), "", objDr("FullName"))
                sprPF_Sheet1.Cells(intCnt, 2).Text = IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages"))

                ' From age 58 no wages are subject to the fund; otherwise the wages are capped at
                ' 6500.
                If dblWagesPF >= 58 Then
                    sprPF_Sheet1.Cells(intCnt, 3).Text = "0"
                Else

                    ' Wages of 10000 give a base of 6500, and wages of 6000 stay 6000.
                    If IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) > 6500 Then
                        sprPF_Sheet1.Cells(intCnt, 3).Text = "6500"
                    ElseIf IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) <= 6500 Then
                        sprPF_Sheet1.Cells(intCnt, 3).Text = IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages"))
                    End If

                End If
                ' Columns 4 and 5 are 12% of the full wages, not the capped base, so 10000 gives
                ' 1200. Round is Math.Round, which sends halves to the even neighbour.
                sprPF_Sheet1.Cells(intCnt, 4).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12)
                sprPF_Sheet1.Cells(intCnt, 5).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12)

                ' From age 58 there is no pension share, and the whole 12% goes to cols 8–9.
                If dblWagesPF >= 58 Then

                    sprPF_Sheet1.Cells(intCnt, 6).Text = "0"
                    sprPF_Sheet1.Cells(intCnt, 7).Text = "0"
                    sprPF_Sheet1.Cells(intCnt, 8).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12)
                    sprPF_Sheet1.Cells(intCnt, 9).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12)

                ElseIf IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) > 6500 Then

                    ' 541 is 6500 × 0.0833 = 541.45 rounded, the pension share at the ceiling. The
                    ' rest of the full 12% goes to columns 8 and 9, so 10000 gives 1200 − 541 =
                    ' 659.
                    sprPF_Sheet1.Cells(intCnt, 6).Text = "541"
                    sprPF_Sheet1.Cells(intCnt, 7).Text = "541"
                    sprPF_Sheet1.Cells(intCnt, 8).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12) - 541
                    sprPF_Sheet1.Cells(intCnt, 9).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.12) - 541

                ElseIf IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) <= 6500 Then

                    ' Below the ceiling, 12% splits into 8.33% of wages and 3.67% of the column 3
                    ' base. Wages of 6000 give 500 and 220, which sum to 720.
                    sprPF_Sheet1.Cells(intCnt, 6).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.0833)
                    sprPF_Sheet1.Cells(intCnt, 7).Text = Round(IIf(IsDBNull(objDr("Wages")), 0, objDr("Wages")) * 0.0833)

                    sprPF_Sheet1.Cells(intCnt, 8).Text = Round(Val(sprPF_Sheet1.Cells(intCnt, 3).Text) * 0.0367)
                    sprPF_Sheet1.Cells(intCnt, 9).Text = Round(Val(sprPF_Sheet1.Cells(intCnt, 3).Text) * 0.0367)

                End If

                ' Columns 10 to 15 are always written as zero.
                sprPF_Sheet1.Cells(intCnt, 10).Text = "0"
                sprPF_Sheet1.Cells(intCnt, 11).Text = "0"
                sprPF_Sheet1.Cells(intCnt, 12).Text = "0"
                sprPF_Sheet1.Cells(intCnt, 13).Text = "0"
                sprPF_Sheet1.Cells(intCnt, 14).Text = "0"
                sprPF_Sheet1.Cells(intCnt, 15).Text = "0"

                ' Chooses the calendar year of the selected month: Right takes the last four
                ' characters of the financial-year text and Left the first four. With
                ' intMonthRange 2, JAN to MAR use the last four. Otherwise only JAN and FEB do,
                ' and MAR uses the first four. For "2017-2018" with FEB, the year is 2018. A month
                ' text outside these cases leaves strFYear unchanged.
                If intMonthRange = 2 Then
                    Select Case cboMonth.Text
                        Case "JAN"
                            strFYear = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case "FEB"
                            strFYear = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case "MAR"
                            strFYear = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case "APR"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "MAY"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "JUN"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "JUL"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "AUG"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "SEP"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "OCT"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "NOV"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "DEC"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End Select
                Else
                    Select Case cboMonth.Text
                        Case "JAN"
                            strFYear = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case "FEB"
                            strFYear = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case "MAR"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "APR"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "MAY"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "JUN"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "JUL"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "AUG"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "SEP"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "OCT"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "NOV"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case "DEC"
                            strFYear = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End Select
                End If

                ' A null JoinDate falls back to today, so it matches only when the selected month
                ' and year are the current ones. The integer year is compared with the string
                ' strFYear through implicit conversion. A match fills columns 16 to 21: father
                ' name, a fixed "F", DOB only when it is a valid date, sex, and the PF
                ' registration date in both 20 and 21.
                If (CDate(IIf(IsDBNull(objDr("JoinDate")), Date.Now, objDr("JoinDate")))).Year = strFYear.Trim And _
                    ConvertMonthToString((CDate(IIf(IsDBNull(objDr("JoinDate")), Date.Now, objDr("JoinDate")))).Month) = cboMonth.Text.Trim Then

                    sprPF_Sheet1.Cells(intCnt, 16).Text = IIf(IsDBNull(objDr("FatherName")), "", objDr("FatherName"))
                    sprPF_Sheet1.Cells(intCnt, 17).Text = "F"
                    If IsDate(IIf(IsDBNull(objDr("DOB")), "", objDr("DOB"))) Then
                        sprPF_Sheet1.Cells(intCnt, 18).Text = IIf(IsDBNull(objDr("DOB")), "", objDr("DOB"))
                    End If
                    sprPF_Sheet1.Cells(intCnt, 19).Text = CStr(IIf(IsDBNull(objDr("Sex")), "", objDr("Sex"))).Trim
                    sprPF_Sheet1.Cells(intCnt, 20).Text = IIf(IsDBNull(objDr("PFRegistrationDate")), "", objDr("PFRegistrationDate"))
                    sprPF_Sheet1.Cells(intCnt, 21).Text = IIf(IsDBNull(objDr("PFRegistrationDate")), "", objDr("PFRegistrationDate"))

                End If

                ' Leaving details are written only when LeavingDate parses as a date in the
                ' selected month and year. They go into both columns 22 and 23.
                If IsDate(IIf(IsDBNull(objDr("LeavingDate")), "", objDr("LeavingDate"))) Then

                    If (CDate(IIf(IsDBNull(objDr("LeavingDate")), Date.Now, objDr("LeavingDate")))).Year = strFYear.Trim And _
                        ConvertMonthToString((CDate(IIf(IsDBNull(objDr("LeavingDate")), Date.Now, objDr("LeavingDate")))).Month) _
                        = cboMonth.Text.Trim Then

                        sprPF_Sheet1.Cells(intCnt, 22).Text = IIf(IsDBNull(objDr("LeavingDate")), "", objDr("LeavingDate"))
                        sprPF_Sheet1.Cells(intCnt, 23).Text = IIf(IsDBNull(objDr("LeavingDate")), "", objDr("LeavingDate"))

                    End If

                End If

                ' Column 24 is cleared on each pass, and column 25 carries the row's EmployeeId
                ' from the query.
                sprPF_Sheet1.Cells(intCnt, 24).Text = ""
                sprPF_Sheet1.Cells(intCnt, 25).Text = IIf(IsDBNull(objDr("EmployeeId")), "", objDr("EmployeeId"))

            Next
            ' The cursor is restored on both paths. After an exception, the rows already written
            ' stay in the grid and the full exception text goes to LogError.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            LogError(ex.ToString, "frmPFeReturn - LoadEmpPFDetails", True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
