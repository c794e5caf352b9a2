' Fills the profession-tax form for one financial year, salary month and branch from the current
' deductor's stored monthly salary rows. LoadFormFromComputation queries each employee's
' applicable allowance and deducted PT. It then counts employees either by allowance slab or by
' exact PT amount, depending on whether strDate falls on or before 01/07/2009. Each slab count and
' its amount go into rows of sprTaxesOnEmployments_Sheet1, each count is copied into the selected
' month's row of sprEmployeeMonthly_Sheet1, and the total ends up in txtTaxAmount. It relies on
' shared form state: the FY, month and branch combos, the office type on frmOrganisationIndex, the
' shared StrSql string and the cnTpForms connection.
Imports System.Data.SqlClient
Imports TaxProAppReports
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word.WdUnits
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices
Imports TeamNet.Data.FileExport
Imports System.Type
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 2 of each slab row holds an employee count and column 3 holds that count times the
    ''' slab rate. The month grid uses cboMonths.SelectedIndex as its row and the slab row number as
    ''' its column, so a month must be selected before this runs.
    ''' </summary>
    Private Sub LoadFormFromComputation()

        Try
            Dim sqlAdp As New SqlDataAdapter
            Dim ds As New DataSet
            Dim sngMonthlyTotal As Double

            'Amount Rs.175/ ,Month-Feb Rs. 300/, others Rs. 200/-

            If Trim(strPTApplicableAllowance) <> "" Then
                ' The allowance column name from strPTApplicableAllowance is spliced into the
                ' query and renamed PFAllowance, so the DataTable.Select filters below can use one
                ' fixed name whichever column is configured.
                StrSql = "Select " & strPTApplicableAllowance & " As PFAllowance,PT From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(SalMonth)=@SalMonth"
                ' With no branch or the first entry selected, employees are limited to branches in
                ' Maharashtra, taken from the branch table that matches the office type. Office
                ' types other than 0 and 1 add no employee filter here. Every filtered case leaves
                ' out employees flagged DoNotComputePT.
                Select Case cboBranch.SelectedIndex
                    Case -1, 0
                        Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                            Case 0
                                StrSql = StrSql & " And EmployeeID In (Select EmployeeId From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And (DoNotComputePT Is NULL Or DoNotComputePT =0 ) And  Branch In (Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='MAHARASHTRA'))"
                            Case 1
                                StrSql = StrSql & " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And (DoNotComputePT Is Null Or DoNotComputePT=0) And  Branch In (Select BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='MAHARASHTRA'))"
                        End Select
                    ' A specific branch is matched case-insensitively by comparing Upper(Branch)
                    ' with the upper-cased combo text.
                    Case Else
                        StrSql = StrSql & " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And(DoNotComputePT Is Null Or DoNotComputePT=0) And Upper(Branch)=@Branch)"
                End Select

                Dim sqlDta As New SqlDataAdapter(StrSql, cnTpForms)
                ' FY is matched on the first four characters of the year text, so "2009-10" gives
                ' "2009".
                sqlDta.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                sqlDta.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonths.Text))
                sqlDta.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                sqlDta.Fill(ds, "PaymentDetails")

                ' Salaries dated on or before 01/07/2009 are slabbed by allowance and charged
                ' fixed rates per slab. Later ones are counted by the PT amount actually stored on
                ' each row.
                If DateValue(strDate) <= DateValue("01/07/2009") Then
                    sngMonthlyTotal = 0
                    ' For this slab and the next two, the presence test checks only the allowance
                    ' range, but the written count includes only rows with PT above zero. A slab
                    ' whose rows all have zero PT therefore shows 0. Row 0 is always charged
                    ' nothing.
                    If ds.Tables.Item(0).Select("(PFAllowance>=0 And PFAllowance < 2500)").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text = ds.Tables.Item(0).Select("(PFAllowance > = 0 And PFAllowance < 2500) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text = 0
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text = 0
                    End If

                    ' txtTaxAmount is accumulated here, but it is overwritten by sngMonthlyTotal
                    ' after the branches, so this running text value matters only until then.
                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 0).Text = sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text


                    If ds.Tables.Item(0).Select("(PFAllowance>=2500 And PFAllowance < 3500) ").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text = ds.Tables.Item(0).Select("(PFAllowance > = 2500 And PFAllowance < 3500) And PT > 0").Length
                        ' Example: 4 paying employees with allowance 3000 put 4 in column 2 and 4
                        ' * 60 = 240 in column 3.
                        sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text) * 60
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text = 0
                    End If

                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 1).Text = sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text


                    If ds.Tables.Item(0).Select("(PFAllowance>=3500 And PFAllowance < 5000)").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = ds.Tables.Item(0).Select("(PFAllowance > = 3500 And PFAllowance < 5000) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text) * 120
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = 0
                    End If

                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 2).Text = sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text


                    ' From this slab on, the presence test also requires PT above zero, matching
                    ' the count.
                    If ds.Tables.Item(0).Select("(PFAllowance>=5000 And PFAllowance < 10000) And PT > 0").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = ds.Tables.Item(0).Select("(PFAllowance > = 5000 And PFAllowance < 10000) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text) * 175
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = 0
                    End If

                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 3).Text = sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text


                    If ds.Tables.Item(0).Select("PFAllowance>=10000 And PT > 0").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = ds.Tables.Item(0).Select("PFAllowance > = 10000 And PT > 0").Length
                        ' February is charged 300 per employee in the 10000-and-over slab and
                        ' other months 200. The combo text is compared exactly with "FEB" here.
                        If cboMonths.Text = "FEB" Then
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 300
                        Else
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 200
                        End If
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = 0
                    End If

                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 4).Text = sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text

                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    labReadOnly.Visible = True
                Else
                    ' The later scheme tracks only the 175, 300 and 200 counts. Whichever of 300
                    ' and 200 is not tested for this month stays 0 from its declaration. Rows 0
                    ' and 1 of the slab grid are not written in this scheme.
                    Dim intCnt200, intCnt300, intCnt175 As Integer

                    txtTaxAmount.Clear()
                    sngMonthlyTotal = 0
                    ' Rows whose stored PT is exactly 175 go to slab row 3 and are charged 175
                    ' each.
                    If ds.Tables.Item(0).Select("PT=175").Length > 0 Then
                        intCnt175 = ds.Tables.Item(0).Select("PT=175").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = ds.Tables.Item(0).Select("PT=175").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text) * 175
                    Else
                        intCnt175 = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = 0
                    End If
                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 3).Text = sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text


                    ' February rows are counted at 300 and other months at 200, both into slab row
                    ' 4. The month text is upper-cased before this comparison.
                    If cboMonths.Text.ToUpper = "FEB" Then
                        intCnt300 = ds.Tables.Item(0).Select("PT=300").Length
                        If ds.Tables.Item(0).Select("PT=300").Length > 0 Then
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = ds.Tables.Item(0).Select("PT=300").Length
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 300
                        Else
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = 0
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = 0
                        End If
                        sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 4).Text = sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text
                        txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)

                        sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    Else
                        intCnt200 = ds.Tables.Item(0).Select("PT=200").Length
                        If ds.Tables.Item(0).Select("PT=200").Length <> 0 Then
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = ds.Tables.Item(0).Select("PT=200").Length
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 200
                        Else
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = 0
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = 0
                        End If
                        sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 4).Text = sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text
                        txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)

                        sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    End If
                    ' Row 2 collects every remaining employee and is charged 0. Example: 10 June
                    ' rows with 3 at 175 and 5 at 200 give row 3 = 3 / 525, row 4 = 5 / 1000, row
                    ' 2 = 2 / 0, and a total of 1525. Rows with any other PT value, such as 300
                    ' outside February, also land in row 2.
                    sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = ds.Tables.Item(0).Rows.Count - intCnt175 - intCnt300 - intCnt200

                    sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = 0

                    txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)

                    sngMonthlyTotal = sngMonthlyTotal + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 2).Text = sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text
                    labReadOnly.Visible = True
                End If
            End If


            ' When strPTApplicableAllowance is blank, no query runs and this writes 0, because
            ' sngMonthlyTotal is never assigned.
            txtTaxAmount.Text = sngMonthlyTotal
        Catch ex As Exception
            ' Errors from the query, the date parsing or the grid writes are logged under this
            ' method's name. The grids keep whatever was written before the failure.
            LogError(ex.Message, "LoadFormFromComputation", True)
        Finally
            ' The shared query string and command are cleared, and any open shared reader is
            ' closed, whether or not the load succeeded.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()

        End Try
    End Sub


End Class
