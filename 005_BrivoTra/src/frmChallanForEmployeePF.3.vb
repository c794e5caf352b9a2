' Fills the employer-side PF challan boxes for the chosen salary month from wages stored for the
' deductor. It runs two queries on the shared connection: the first for wages up to 6500 and the
' second for wages above 6500. Both use the same branch, state or registration-number filter, and
' both take their values from AddEmployerWagesParameters. Each row's age is measured in years up
' to the 15th of the selected month, and an age of 58 decides how the 12 percent employer amount
' is split between the two share figures. The second pass adds onto the counts and totals left in
' the text boxes by the first, and a final step makes the two shares sum to the 12 percent total
' before the admin and other charges are derived.
Imports System.Data.SqlClient

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

#Region "                                     Procedure for Loading PF Amount   "

    ''' <summary>
    ''' Builds and runs the two wage queries one after the other, reusing sqlCmdTPForms and
    ''' sqlReaderTPForms. The first reader must be closed before the second command runs. Running
    ''' totals live partly in locals and partly in the form's text boxes, read back with Val.
    ''' </summary>
    Private Sub LoadEmployerWages()
        Dim strBranch, strBranch1 As String
        Try
            lblStatus.Text = "Filled from Computation"
            lblStatus.Visible = True

            Dim dblEmployerPF_24, dblEmployerPension_2833, dblEmployerPensionChargableWages_2833 As Double
            Dim dblDueDate As Double
            Dim Branch() As String
            Dim i, intSubscriber_less15 As Integer
            Dim lstBranchValues As New List(Of Object)
            Dim lstBranch1Values As New List(Of Object)

            dblEmployerPF_24 = 0
            dblEmployerPension_2833 = 0
            dblEmployerPensionChargableWages_2833 = 0
            intSubscriber_less15 = 0

            ' Each comma-separated entry other than ALL becomes a numbered placeholder. For
            ' example, "North, all ,South" gives "@Branch0,@Branch1" with values NORTH and SOUTH.
            ' The value list keeps the same order, so each placeholder number matches its list
            ' index.
            Branch = Split(txtChallanBranch.Text, ",")

            For i = 0 To Branch.Length - 1
                If UCase(Trim(Branch(i))) <> "ALL" Then
                    ' strBranch starts as Nothing, and in VB Nothing = "" is True, so the first
                    ' placeholder gets no leading comma.
                    If strBranch = "" Then
                        strBranch = "@Branch" & lstBranchValues.Count
                    Else
                        strBranch = strBranch & ",@Branch" & lstBranchValues.Count
                    End If
                    lstBranchValues.Add(UCase(Trim(Branch(i))))
                End If
            Next

            ' Starts at index 1, so the first list item is skipped. Every other item is added
            ' whether or not it is checked.
            For i = 1 To chklstBranchList.Items.Count - 1
                If strBranch1 = "" Then
                    strBranch1 = "@ListBranch" & lstBranch1Values.Count
                Else
                    strBranch1 = strBranch1 & ",@ListBranch" & lstBranch1Values.Count
                End If
                lstBranch1Values.Add(chklstBranchList.Items(i))
            Next

            ' First pass: rows for this deductor's employees with a positive PF and wages above 0
            ' and at most 6500. FY and SalMonth are bound as parameters, and the deductor numbers
            ' are written into the text.
            StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p" &
                   " Right Join (Select EmployeeId,Wages From [Monthly Salary Details]" &
                   " Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "'" &
                   " And FY=@FY And  Upper(SalMonth)=@SalMonth" &
                   " And Wages > 0 And Wages Is Not Null And Wages <= 6500" &
                   " And PF > 0 And PF Is Not Null" &
                   " And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q" &
                   " on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "


            ' State-wise uses the typed branches, or all list branches when none were typed and a
            ' state is selected. Registration-wise limits rows to employees whose State is a PF
            ' state of the chosen registration number. Otherwise the typed branches are used only
            ' when some were given.
            If chkStateWise.Checked = True Then
                ' Trim of a Nothing strBranch returns "", so this case matches when no branch was
                ' typed.
                Select Case Trim(strBranch)
                    Case "", "ALL"
                        If cboState.SelectedIndex >= 0 Then
                            StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch1 & "))"
                        Else
                            StrSql = StrSql
                        End If
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch & "))"
                End Select
            ElseIf chkRegistrationNoWise.Checked = True Then
                Select Case cboRegistrationNo.SelectedIndex
                    Case -1
                        StrSql = StrSql
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @PFRegistrationNo))"
                End Select
            Else
                If Trim(strBranch) <> "" Then
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch & "))"
                End If
            End If

            sqlCmdTPForms = New Data.SqlClient.SqlCommand(StrSql, cnTpForms)
            AddEmployerWagesParameters(sqlCmdTPForms, lstBranchValues, lstBranch1Values)
            ' A CommandTimeout of 0 lets the query run with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

            i = 0
            Do While sqlReaderTPForms.Read
                dblDueDate = 0
                ' A DBNull DOB falls back to Date.Now, which gives an age near zero. A value that
                ' IsDate rejects leaves dblDueDate at 0. In both cases the row is counted as under
                ' 58.
                If IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))) = True Then
                        Dim strTempDate As String
                        ' cboAY.Text supplies its first four characters as the first year and the
                        ' text from the sixth character on as the second year. Jan and Feb fall in
                        ' the second year. With "2014-2015", for example, JAN gives "15-JAN-2015".
                        If cboMonth.Text.ToUpper = "JAN" Or cboMonth.Text.ToUpper = "FEB" Then
                            strTempDate = "15" & "-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)
                        Else
                            strTempDate = "15" & "-" & cboMonth.Text & "-" & cboAY.Text.Substring(0, 4)
                        End If
                        ' For March the age is measured to 15-Mar of the second year.
                        If cboMonth.Text.ToUpper = "MAR" Then
                            ' DateDiff in months counts month boundaries and ignores the day, and
                            ' dividing by 12 gives a fractional age. For example, a DOB of
                            ' 10-Jun-1957 measured to 15-Jan-2015 is 691 months, or 57.58 years,
                            ' so the row counts as under 58.
                            dblDueDate = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))), CDate("15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        Else
                            dblDueDate = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))), CDate(strTempDate), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        End If
                    End If
                End If

                Dim dblEmployerPF_24_Wages As Double
                dblEmployerPF_24_Wages = 0
                ' The status is overwritten on each row, so it stays "Filled from Computation"
                ' only when the first query returns no rows.
                lblStatus.Text = "Filled From Payment Details."
                lblStatus.Visible = True

                ' i counts the rows read so far in this pass. AC21 mirrors AC1.
                txtTotalSubscriberAC1.Text = i + 1
                ' AC10 is written only once an under-58 row appears; until then it keeps its
                ' earlier text.
                If dblDueDate < 58 Then
                    intSubscriber_less15 = intSubscriber_less15 + 1
                    txtTotalSubscriberAc10.Text = intSubscriber_less15
                End If
                txtTotalSubscriberAc21.Text = txtTotalSubscriberAC1.Text
                ' The wage is added to whatever the box already holds.
                txtTotalWagesAC1.Text = Val(txtTotalWagesAC1.Text) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))
                dblEmployerPF_24_Wages = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))
                ' The 12 percent is rounded per row before summing. Wages of 6000 add 720.
                dblEmployerPF_24 = dblEmployerPF_24 + Math.Round(dblEmployerPF_24_Wages * 0.12)
                If dblDueDate < 58 Then
                    txtTotalWagesAc10.Text = Val(txtTotalWagesAc10.Text) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))
                End If
                txtTotalWagesAc21.Text = txtTotalWagesAC1.Text
                ' At 58 or older, the whole 12 percent goes to dblEmployerPension_2833. Below 58,
                ' it splits into 3.67 and 8.33 percent. For 6000 that gives 220 and 500, which
                ' still sum to 720.
                If dblDueDate >= 58 Then
                    dblEmployerPension_2833 = dblEmployerPension_2833 + Math.Round(dblEmployerPF_24_Wages * 0.12, 0)
                Else
                    dblEmployerPension_2833 = dblEmployerPension_2833 + Math.Round(dblEmployerPF_24_Wages * 0.0367, 0)
                    dblEmployerPensionChargableWages_2833 = dblEmployerPensionChargableWages_2833 + Math.Round(dblEmployerPF_24_Wages * 0.0833, 0)
                End If
                i = i + 1
            Loop
            ' The reader is closed here so the second ExecuteReader on the same connection can
            ' run.
            sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing

            'Computation For Above 6500 Wages
            dblDueDate = 0
            ' Second pass: the same shape with wages above 6500. That comparison already excludes
            ' null wages.
            StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p" &
               " Right Join (Select EmployeeId,Wages From [Monthly Salary Details]" &
               " Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "'" &
               " And FY=@FY And  Upper(SalMonth)=@SalMonth" &
               " And Wages > 6500" &
               " And PF > 0 And PF Is Not Null" &
               " And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q" &
               " on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "

            ' The filter is repeated exactly, so both passes cover the same set of employees.
            If chkStateWise.Checked = True Then
                Select Case Trim(strBranch)
                    Case "", "ALL"
                        If cboState.SelectedIndex >= 0 Then
                            StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch1 & "))"
                        Else
                            StrSql = StrSql
                        End If
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch & "))"
                End Select
            ElseIf chkRegistrationNoWise.Checked = True Then
                Select Case cboRegistrationNo.SelectedIndex
                    Case -1
                        StrSql = StrSql
                    Case Else
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @PFRegistrationNo))"
                End Select
            Else
                If Trim(strBranch) <> "" Then
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranch & "))"
                End If
            End If

            sqlCmdTPForms = New Data.SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The new command needs its own parameters. Reusing the same lists keeps the
            ' placeholder numbers matching.
            AddEmployerWagesParameters(sqlCmdTPForms, lstBranchValues, lstBranch1Values)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            Dim dblTotalWages_Above6500, dblEmployerPension_Above6500, dblEmployerPFAdmin_above6500 As Double
            dblTotalWages_Above6500 = 0
            dblEmployerPension_Above6500 = 0
            dblEmployerPFAdmin_above6500 = 0
            Dim z, Y As Integer
            Y = 0
            Dim dr_6500wages As Double
            dr_6500wages = 0

            Do While sqlReaderTPForms.Read
                dblDueDate = 0
                If IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))) = True Then
                        Dim strTempDate1 As String
                        If cboMonth.Text.ToUpper = "JAN" Or cboMonth.Text.ToUpper = "FEB" Then
                            strTempDate1 = "15" & "-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)
                        Else
                            strTempDate1 = "15" & "-" & cboMonth.Text & "-" & cboAY.Text.Substring(0, 4)
                        End If
                        If cboMonth.Text.ToUpper = "MAR" Then
                            dblDueDate = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))), CDate("15-" & cboMonth.Text & "-" & cboAY.Text.Substring(5)), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        Else
                            dblDueDate = Val(DateDiff(DateInterval.Month, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")), Date.Now, sqlReaderTPForms("DOB"))), CDate(strTempDate1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / 12
                        End If
                    End If
                End If
                Dim dblPF, dblEmployerPension, dblEmployerPensionAdmin As Double
                z = z + 1
                dblPF = 0
                dblEmployerPension = 0
                dblEmployerPensionAdmin = 0
                ' The full wage drives the 12 percent total. For example, 10000 adds 1200.
                dr_6500wages = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))
                dblEmployerPF_24 = dblEmployerPF_24 + (Math.Round(dr_6500wages * 0.12))
                If dblDueDate < 58 Then
                    ' AC10 and AC21 gain only 6500 per row, while AC1 gains the full wage. With
                    ' wages of 10000, AC1 rises by 10000 and AC21 by 6500.
                    txtTotalWagesAc10.Text = Math.Round(Val(txtTotalWagesAc10.Text) + 6500)
                End If
                txtTotalWagesAc21.Text = Math.Round(Val(txtTotalWagesAc21.Text) + 6500, 0)
                txtTotalWagesAC1.Text = Math.Round(Val(txtTotalWagesAC1.Text) + dr_6500wages, 0)
                ' The subscriber counts carry on from the values the first pass left in the boxes.
                txtTotalSubscriberAC1.Text = Val(txtTotalSubscriberAC1.Text) + 1
                If dblDueDate < 58 Then txtTotalSubscriberAc10.Text = Val(txtTotalSubscriberAc10.Text) + 1
                txtTotalSubscriberAc21.Text = Val(txtTotalSubscriberAC1.Text)
                dblTotalWages_Above6500 = dblTotalWages_Above6500 + dr_6500wages
                ' At 58 or older, 12 percent of the full wage plus a fixed 541 goes to
                ' dblEmployerPension_2833, and the chargeable figure only gets rounded. Below 58,
                ' 3.67 percent of the full wage plus 8.33 percent of the part above 6500 goes
                ' there, and 541 goes to the chargeable figure. For 10000 that is 367 + 291.55,
                ' which rounds to 659, plus 541, giving 1200.
                If dblDueDate >= 58 Then
                    dblEmployerPensionAdmin = dr_6500wages * 0.12
                    dblEmployerPension = 0
                    ' Both running totals are re-rounded on every row.
                    dblEmployerPension_2833 = Math.Round(dblEmployerPension_2833) + Math.Round(dblEmployerPension + dblEmployerPensionAdmin, 0) + 541
                    dblEmployerPensionChargableWages_2833 = Math.Round(dblEmployerPensionChargableWages_2833)
                Else
                    dblEmployerPensionAdmin = dr_6500wages * 0.0367
                    dblEmployerPension = (dr_6500wages - 6500) * 0.0833
                    dblEmployerPension_2833 = Math.Round(dblEmployerPension_2833) + Math.Round(dblEmployerPension + dblEmployerPensionAdmin, 0)
                    dblEmployerPensionChargableWages_2833 = Math.Round(dblEmployerPensionChargableWages_2833) + 541
                End If

                Y = Y + 1
            Loop
            sqlReaderTPForms.Close()
            txtTotalWagesAC1.Text = Math.Round(Val(txtTotalWagesAC1.Text), 0)
            txtTotalWagesAc10.Text = Math.Round(Val(txtTotalWagesAc10.Text), 0)
            txtTotalWagesAc21.Text = Math.Round(Val(txtTotalWagesAc21.Text), 0)

            ' Any gap between the sum of the two shares and dblEmployerPF_24 is absorbed entirely
            ' by dblEmployerPension_2833, so afterwards the two add up exactly. For example, a
            ' lone row aged 58 or older with wages of 10000 gives 1741 against 1200, and the
            ' pension share drops by 541 to 1200.
            If dblEmployerPension_2833 + dblEmployerPensionChargableWages_2833 <> dblEmployerPF_24 Then
                If dblEmployerPF_24 > (dblEmployerPension_2833 + dblEmployerPensionChargableWages_2833) Then
                    dblEmployerPension_2833 = dblEmployerPension_2833 + (dblEmployerPF_24 - (dblEmployerPension_2833 + dblEmployerPensionChargableWages_2833))
                ElseIf (dblEmployerPension_2833 + dblEmployerPensionChargableWages_2833) > dblEmployerPF_24 Then
                    dblEmployerPension_2833 = dblEmployerPension_2833 - ((dblEmployerPension_2833 + dblEmployerPensionChargableWages_2833) - dblEmployerPF_24)
                End If
            End If
            txtEmployerContShare1.Text = Math.Round(dblEmployerPension_2833)
            txtEmployerContShare2.Text = Math.Round(dblEmployerPensionChargableWages_2833)
            ' The 1.1 percent is taken on the full wage total. The 0.5 and 0.01 percent charges
            ' use AC21, where each row above 6500 counts as 6500.
            txtADM1.Text = Math.Round(Val(txtTotalWagesAC1.Text) * 0.011)
            txtEmployerContShare3.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.005)
            txtADM2.Text = Math.Round(Val(txtTotalWagesAc21.Text) * 0.0001)
            ' After the reconciliation this equals the rounded total 12 percent employer amount.
            txtEmployeeContShare1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployerContShare2.Text)
        Catch ex As Exception
            ' Boxes already written before the failure keep their partial values.
            LogError(ex.Message, "LoadEmployerWages", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub AddEmployerWagesParameters(ByVal sqlCmd As SqlCommand, ByVal lstBranchValues As List(Of Object), ByVal lstBranch1Values As List(Of Object))
        ' FY is the first four characters of cboAY.Text. The month goes in exactly as shown in
        ' cboMonth.
        sqlCmd.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
        sqlCmd.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        sqlCmd.Parameters.AddWithValue("@PFRegistrationNo", cboRegistrationNo.Text)
        For intIndex As Integer = 0 To lstBranchValues.Count - 1
            sqlCmd.Parameters.AddWithValue("@Branch" & intIndex, lstBranchValues(intIndex))
        Next
        For intIndex As Integer = 0 To lstBranch1Values.Count - 1
            sqlCmd.Parameters.AddWithValue("@ListBranch" & intIndex, lstBranch1Values(intIndex))
        Next
    End Sub

#End Region


End Class
