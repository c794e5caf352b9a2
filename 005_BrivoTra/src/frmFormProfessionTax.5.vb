Imports System.Data.SqlClient

Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    Private Sub clearFormProfession()
        ' Clears five rows of the third column on the taxes sheet and all twelve month rows of the
        ' monthly sheet.
        sprTaxesOnEmployments_Sheet1.ClearRange(0, 2, 5, 1, True)
        txtTaxAmount.Text = ""
        txtInterestAmount.Text = ""
        txtLessExcessPaid.Text = ""
        txtNetAmountPayable.Text = ""

        tpdtPeriodFrom.Text = "__/__/____"
        tpdtPeriodTo.Text = "__/__/____"
        tpdtDatedfrom.Text = "__/__/____"
        tpdtDatedto.Text = "__/__/____"
        sprEmployeeMonthly_Sheet1.ClearRange(0, 0, 12, sprEmployeeMonthly_Sheet1.NonEmptyColumnCount, True)

    End Sub
    ''' <summary>
    ''' Maps a three-letter month abbreviation to its calendar number, and returns 0 for any other
    ''' text.
    ''' </summary>
    Friend Shared Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                FindMonth = 4
            Case "MAY"
                FindMonth = 5
            Case "JUN"
                FindMonth = 6
            Case "JUL"
                FindMonth = 7
            Case "AUG"
                FindMonth = 8
            Case "SEP"
                FindMonth = 9
            Case "OCT"
                FindMonth = 10
            Case "NOV"
                FindMonth = 11
            Case "DEC"
                FindMonth = 12
            Case "JAN"
                FindMonth = 1
            Case "FEB"
                FindMonth = 2
            Case "MAR"
                FindMonth = 3
            Case Else
                FindMonth = 0
        End Select

    End Function
#Region "form load"
    ''' <summary>
    ''' Populates the branch list, employer details and registration numbers, then selects the
    ''' financial year, branch and month, and that selection fills the return.
    ''' </summary>
    Private Sub frmFormProfessionTax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim intCount As Integer
            blnFormLoading = True

            If blnApplyColorTheme Then
                With frmAttaindenceRegForm
                    Panel3.BackgroundImage = .btnbackGround.BackgroundImage
                    butSave1.BackgroundImage = .Button6.BackgroundImage
                    butPreview1.BackgroundImage = .Button6.BackgroundImage
                    butPrint1.BackgroundImage = .Button6.BackgroundImage
                    butDelete1.BackgroundImage = .Button6.BackgroundImage
                    butClose.BackgroundImage = .Button6.BackgroundImage
                    Panel2.BackColor = Color.Transparent
                    Panel1.BackColor = Color.Transparent
                    Panel3.BackColor = Color.White
                    btnValidate.BackgroundImage = .Button6.BackgroundImage
                    butMTR6.BackgroundImage = .Button6.BackgroundImage
                End With
            End If

            ' Branch names come from the branch sheet when the office type index is 0 and from the
            ' sub-branch sheet when it is 1. Only rows whose state is Maharashtra are listed, and
            ' each name is added once.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    With frmOrganisationIndex
                        For intCount = 0 To .sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                            If cboBranch.Items.Contains(.sprBranchInfo_Sheet1.Cells(intCount, 0).Text) = False And (Trim(UCase(.sprBranchInfo_Sheet1.Cells(intCount, 3).Text))) = "MAHARASHTRA" Then
                                cboBranch.Items.Add(.sprBranchInfo_Sheet1.Cells(intCount, 0).Text)
                            End If
                        Next
                    End With
                Case 1
                    With frmOrganisationIndex
                        For intCount = 0 To .sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                            If cboBranch.Items.Contains(.sprSubBranchDetails_Sheet1.Cells(intCount, 0).Text) = False And (Trim(UCase(.sprSubBranchDetails_Sheet1.Cells(intCount, 3).Text))) = "MAHARASHTRA" Then
                                cboBranch.Items.Add(.sprSubBranchDetails_Sheet1.Cells(intCount, 0).Text)
                            End If
                        Next
                    End With
            End Select
            ' ALL is inserted after the loop, so it always sits at index 0, which is the default
            ' selection below.
            cboBranch.Items.Insert(0, "ALL")
            cboBranch.ForeColor = Color.BlueViolet
            cboMonths.ForeColor = Color.BlueViolet
            cboFY.Items.Clear()
            cboFY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboFY.ForeColor = Color.BlueViolet

            txtPAN.Text = frmOrganisationIndex.txtPAN.Text
            txtTAN.Text = frmOrganisationIndex.txtTAN.Text
            txtName.Text = frmOrganisationIndex.txtFirstName.Text + " " + frmOrganisationIndex.txtMiddleName.Text + " " + frmOrganisationIndex.txtLastName.Text
            txtAddress1.Text = frmOrganisationIndex.txtAddress1.Text + " ," + frmOrganisationIndex.txtAddress2.Text
            txtAddress2.Text = frmOrganisationIndex.cboCity.Text + " , " + frmOrganisationIndex.cboState.Text
            lblDeductorName.Text = txtName.Text
            ' A Maharashtra registration row is preferred. If there is none, the first
            ' registration row for the assessee in any state is used instead.
            StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And PTState='MAHARASHTRA'"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.Read = False Then
                sqlReaderTPForms.Close()
                StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & ""
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

                If sqlReaderTPForms.Read = True Then
                    txtProfessionTaxRegCertfctNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                    txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                    txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))

                End If
            Else
                txtProfessionTaxRegCertfctNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))

            End If
            sqlReaderTPForms.Close()
            ' Setting the year index raises cboFY_SelectedIndexChanged. The month list is still
            ' unselected at that point, so the month refresh it calls exits early. The refresh
            ' really runs when the month index is set two lines later.
            cboFY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboBranch.SelectedIndex = 0
            cboMonths.SelectedIndex = 0
            tpdtDate.Text = DateTime.Now.ToString("dd/MM/yyyy")
            TxtProfessionPlace.Text = frmOrganisationIndex.cboCity.Text

        Catch ex As Exception
            LogError(ex.Message, "frmFormProfessionTax_Load", True)
        Finally
            StrSql = ""
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
#End Region
#Region "cbo"
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        Try
            ' Builds a SQL sum of every allowance column marked PTApplicable, for example "
            ' Isnull([Basic],0) + Isnull([DA],0)". It uses the latest salary structure whose year
            ' is at or before the selected year's first four characters.
            strPTApplicableAllowance = ""
            If cboFY.SelectedIndex = -1 Then
                Exit Sub
            End If
            StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  DeductorId=" & intDeductorId.ToString() & " And FinancialYear=(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  DeductorID=" & intDeductorId.ToString() & " And FinancialYear<=@FinancialYear) And PTApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read()
                    If strPTApplicableAllowance = "" Then
                        strPTApplicableAllowance = " Isnull([" + sqlReaderTPForms(0) + "],0)"
                    Else
                        strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([" + sqlReaderTPForms(0) + "],0)"
                    End If

                End While
            End If
            sqlReaderTPForms.Close()

            If blnConsiderOTInPFPTESIC Then
                strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([Overtime],0)"
            End If
            ' Recomputes the return for the current month, because the allowance expression and
            ' the year part of the period both depend on the year.
            cboMonths_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboFY_SelectedIndexChanged", True)
        Finally
            StrSql = ""
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try

    End Sub
    Private Sub cboMonths_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonths.SelectedIndexChanged
        Try
            ' Set before the early exit, and Finally restores the default cursor on every path.
            Cursor = Cursors.WaitCursor


            Dim intMonthNo As Integer
            If cboMonths.SelectedIndex = -1 Then
                Exit Sub
            End If
            ' The year 1999 only lets DateValue turn the month abbreviation into a month number.
            ' The real year is chosen below.
            strDate = "01/" & cboMonths.Text & "/" & "1999"
            ' Assumes the months are listed APR to MAR. Indexes 0 to 8 (APR to DEC) take the first
            ' four characters of the year text, and indexes 9 to 11 (JAN to MAR) take the last
            ' four.
            If cboMonths.SelectedIndex <= 8 Then
                strDate = Date.DaysInMonth(CType(Microsoft.VisualBasic.Left(cboFY.Text, 4), Integer), DateAndTime.Month(DateValue(strDate))).ToString & "/" & DateAndTime.Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
            Else
                strDate = Date.DaysInMonth(CType(Microsoft.VisualBasic.Right(cboFY.Text, 4), Integer), DateAndTime.Month(DateValue(strDate))).ToString & "/" & DateAndTime.Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
            End If
            ' strDate holds the last day of the chosen month. Months ending before 01/07/2009 show
            ' the extra low slab rows and columns and a charge of Rs.120 on the 3,500 to 5,000
            ' band. Later months hide them and show that band as NIL.
            If DateValue(strDate) < DateValue("01/07/2009") Then
                sprTaxesOnEmployments_Sheet1.Rows(0, 1).Visible = True
                sprTaxesOnEmployments_Sheet1.Cells(2, 0).Text = "Exceed Rs 3,500 but do not exceed Rs.5000"
                sprTaxesOnEmployments_Sheet1.Cells(2, 1).Text = "Rs.120"
                sprEmployeeMonthly_Sheet1.Columns(0, 1).Visible = True
                sprEmployeeMonthly_Sheet1.ColumnHeader.Columns(2).Label = "Exceed Rs 3500 to 5000"
            Else
                sprTaxesOnEmployments_Sheet1.Rows(0, 1).Visible = False
                sprTaxesOnEmployments_Sheet1.Cells(2, 0).Text = "Do not Exceed Rs.5000"
                sprTaxesOnEmployments_Sheet1.Cells(2, 1).Text = "NIL"
                sprEmployeeMonthly_Sheet1.Columns(0, 1).Visible = False
                sprEmployeeMonthly_Sheet1.ColumnHeader.Columns(2).Label = "Do not exceed Rs. 5000"
            End If
            ' Clearing comes after the slab layout and before saved data is loaded, so values
            ' loaded below are not wiped.
            clearFormProfession()
            labReadOnly.Visible = False
            ' FindMonth returns 0 for unknown text. Date.DaysInMonth then throws, and the Catch
            ' logs the error.
            intMonthNo = FindMonth(cboMonths.Text)
            If cboMonths.SelectedIndex > 8 Then
                ' The masked boxes take eight digits, day then two-digit month then year. For
                ' example, month 4 becomes "04", and FEB in a leap end-year gets a period-to day
                ' of 29.
                tpdtPeriodFrom.Text = ("01" & IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Right(cboFY.Text, 4))
                tpdtPeriodTo.Text = (Date.DaysInMonth(CType(Microsoft.VisualBasic.Right(cboFY.Text, 4), Integer), intMonthNo).ToString + IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Right(cboFY.Text, 4))
            Else
                tpdtPeriodFrom.Text = ("01" & IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Left(cboFY.Text, 4))
                tpdtPeriodTo.Text = (Date.DaysInMonth(CType(Microsoft.VisualBasic.Left(cboFY.Text, 4), Integer), intMonthNo).ToString + IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Left(cboFY.Text, 4))
            End If
            tpdtDatedfrom.Text = tpdtPeriodFrom.Text
            tpdtDatedto.Text = tpdtPeriodTo.Text
            Call FillFormFromSavedData()
            If Me.blnFromComputation = True Then
                Call LoadFormFromComputation()
            End If

            ' For every month except APR, the employee counts saved for the previous month are
            ' loaded. They go into that month's row of the monthly sheet, so the first month of a
            ' year never reads from the year before.
            If cboMonths.SelectedIndex > 0 Then

                StrSql = "Select Emp2500,Emp3500,Emp5000,Emp10000,EmpGrtThn10000 From ProfessionTax Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod =@ReturnPeriod And Upper(Branch)=@Branch"

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                ' The return period is matched by the previous item's text, such as "APR" when MAY
                ' is selected.
                sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", CStr(cboMonths.Items(cboMonths.SelectedIndex - 1)))
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
                If sqlReaderTPForms.Read = True Then
                    intMonthNo = cboMonths.SelectedIndex - 1
                    ' A NULL slab count is shown as 0.
                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms(1)), 0, sqlReaderTPForms(1))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms(2)), 0, sqlReaderTPForms(2))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms(3)), 0, sqlReaderTPForms(3))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms(4)), 0, sqlReaderTPForms(4))
                End If

                sqlReaderTPForms.Close()

            End If

            ' Runs even when no previous-month row was found, so totals reflect whatever the sheet
            ' now holds.
            Call ComputeTotalEmployees()

        Catch ex As Exception
            LogError(ex.Message, "cboMonths_SelectedIndexChanged", True)

        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region
#Region "txt"

    ''' <summary>
    ''' This handler also handles txtNetAmountPayable, so writing the net amount raises it once
    ''' more. It stops there because TextChanged does not fire when the text is set to the same
    ''' value. Val reads a blank or non-numeric box as 0. For example, tax 200, interest 10 and
    ''' excess paid 50 give 160.
    ''' </summary>
    Private Sub txtInterestAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterestAmount.TextChanged, txtTaxAmount.TextChanged, txtNetAmountPayable.TextChanged
        blnFormChanged = True
        txtNetAmountPayable.Text = Val(txtTaxAmount.Text) + Val(txtInterestAmount.Text) - Val(txtLessExcessPaid.Text)
    End Sub

#End Region
End Class
