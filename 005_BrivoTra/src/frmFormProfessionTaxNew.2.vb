' Works out the monthly professional tax for the selected month, branch and financial year from
' stored salary rows, and fills the slab grid, the per-month grid and the tax amount box. It
' builds one salary query, runs it once into a DataSet, and then counts the returned rows by
' DataTable.Select filters. A fixed cutoff date in strDate chooses between slabbing by the
' allowance column and grouping by the PT amount already stored. It relies on shared form fields
' such as strPTApplicableAllowance, StrSql, cnTpForms and the deductor identifiers, and clears
' some of them when it finishes.
Imports System.Math
Imports TaxPro
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Partial Public Class frmFormProfessionTaxNew
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region "Form Events"

#Region "Functions"


    ''' <summary>
    ''' Each slab row r of sprTaxesOnEmployments writes its employee count to column 2 and its
    ''' amount to column 3. The count is also copied to column r of sprEmployeeMonthly, on the row
    ''' given by cboMonths.SelectedIndex.
    ''' </summary>
    Private Sub LoadFormFromComputation()
        Try
            Dim sqlDAPrevTaxes As SqlDataAdapter
            Dim dsPrevTaxes As DataSet
            sqlDAPrevTaxes = New SqlDataAdapter
            dsPrevTaxes = New DataSet
            ' Running total of the slab amounts, which at the end replaces whatever txtTaxAmount
            ' held.
            Dim dblTot As Double = 0
            ' With no allowance column configured, nothing is queried and dblTot stays 0, so the
            ' tax box ends up showing 0.
            If Not Trim(strPTApplicableAllowance) = "" Then
                ' The configured column name is spliced into the select list and aliased as
                ' PFAllowance, so every slab filter below can use one fixed name whatever the real
                ' column is. FY and SalMonth are bound as parameters.
                StrSql = "Select " & strPTApplicableAllowance & " As PFAllowance,PT From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And Upper(SalMonth)=@SalMonth"
                ' A branch index of -1 or 0 means no single branch is chosen. Employees are then
                ' limited through the office type selected on frmOrganisationIndex.
                If cboBranch.SelectedIndex = -1 Or cboBranch.SelectedIndex = 0 Then
                    Dim varType As Integer
                    varType = frmOrganisationIndex.cboOfficeType.SelectedIndex
                    ' Type 0 takes branch names from [Employee Branch Info] and type 1 from
                    ' [Deductor Sub Branch List], both limited to one state. Any other type adds
                    ' no employee filter, so all salary rows for the deductor, year and month are
                    ' returned.
                    Select Case varType
                        Case 0
                            StrSql = StrSql + " And EmployeeID In (Select EmployeeId From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And (DoNotComputePT Is NULL Or DoNotComputePT =0 ) And  Branch In (Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='MAHARASHTRA'))"
                        Case 1
                            StrSql = StrSql + " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And (DoNotComputePT Is Null Or DoNotComputePT=0) And  Branch In (Select BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(State)='MAHARASHTRA'))"
                    End Select
                Else
                    ' For one chosen branch, the branch name is matched in upper case against
                    ' @Branch, which is uppercased from cboBranch. Employees flagged
                    ' DoNotComputePT are left out in every branch of this choice.
                    StrSql = StrSql + " And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And(DoNotComputePT Is Null Or DoNotComputePT=0) And Upper(Branch)=@Branch)"
                End If

                sqlDAPrevTaxes = New SqlDataAdapter(StrSql, cnTpForms)
                ' The year parameter is the first four characters of the financial year text. The
                ' month text is uppercased to match Upper(SalMonth).
                sqlDAPrevTaxes.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                sqlDAPrevTaxes.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonths.Text))
                sqlDAPrevTaxes.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))

                ' The result is loaded into a table named PaymentDetails, which the code below
                ' reads as Tables(0).
                sqlDAPrevTaxes.Fill(dsPrevTaxes, "PaymentDetails")
                ' On or before the cutoff date, employees are grouped into allowance slabs and
                ' each count is multiplied by a fixed rate. After it, the else branch groups them
                ' by the PT value stored on each row.
                If DateValue(strDate) <= DateValue("01/07/2009") Then
                    dblTot = 0
                    ' Rows 0 to 3 are entered only when the slab has at least one row; apart from
                    ' row 3, that test ignores PT. The count written, however, takes only rows
                    ' with PT > 0, so a slab whose rows all have PT 0 writes a count of 0.
                    If dsPrevTaxes.Tables(0).Select("(PFAllowance>=0 And PFAllowance < 2500)").Length > 0 Then
                        ' The lowest slab always carries an amount of 0, so its employees are
                        ' counted but add nothing to the total.
                        sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text = dsPrevTaxes.Tables(0).Select("(PFAllowance > = 0 And PFAllowance < 2500) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text = 0

                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text = 0
                    End If

                    ' txtTaxAmount is built up slab by slab here, but the final assignment from
                    ' dblTot overwrites it.
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 0).Text = sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text

                    If dsPrevTaxes.Tables(0).Select("(PFAllowance>=2500 And PFAllowance < 3500) ").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text = dsPrevTaxes.Tables(0).Select("(PFAllowance > = 2500 And PFAllowance < 3500) And PT > 0").Length
                        ' Amount is count times 60. For example, 4 employees with PT > 0 and an
                        ' allowance from 2500 up to but not including 3500 give 240.
                        sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text) * 60
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text = 0
                    End If
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 1).Text = sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text

                    If dsPrevTaxes.Tables(0).Select("(PFAllowance>=3500 And PFAllowance < 5000)").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = dsPrevTaxes.Tables(0).Select("(PFAllowance > = 3500 And PFAllowance < 5000) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text) * 120
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = 0

                    End If
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 2).Text = sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text

                    ' Unlike the two slabs before it, this entry test already requires PT > 0.
                    If dsPrevTaxes.Tables(0).Select("(PFAllowance>=5000 And PFAllowance < 10000) And PT > 0").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = dsPrevTaxes.Tables(0).Select("(PFAllowance > = 5000 And PFAllowance < 10000) And PT > 0").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text) * 175
                    Else
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = 0

                    End If
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 3).Text = sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text

                    ' Employees at 10000 or above fall in the top slab, where the rate depends on
                    ' the month.
                    If dsPrevTaxes.Tables(0).Select("PFAllowance>=10000 And PT > 0").Length > 0 Then
                        sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = dsPrevTaxes.Tables(0).Select("PFAllowance > = 10000 And PT > 0").Length
                        ' The comparison is case-sensitive against cboMonths.Text. Only an exact
                        ' "FEB" uses 300 per employee; any other month uses 200. For example, 5
                        ' employees give 1500 in February and 1000 otherwise.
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
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    ' labReadOnly is shown after either branch fills the grid.
                    Me.labReadOnly.Visible = True
                Else
                    ' i and j hold the row counts in slab rows 3 and 4, so row 2 can be derived
                    ' from what is left.
                    Me.txtTaxAmount.Clear()
                    dblTot = 0
                    Dim i As Int32
                    Dim j As Int32
                    ' In this branch, slab row 3 counts rows whose stored PT is exactly 175, and
                    ' the amount is that count times 175.
                    If dsPrevTaxes.Tables(0).Select("PT=175").Length > 0 Then
                        i = dsPrevTaxes.Tables(0).Select("PT=175").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = dsPrevTaxes.Tables(0).Select("PT=175").Length
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text) * 175
                    Else
                        i = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text = 0
                        sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text = 0
                    End If
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 3).Text = sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text

                    ' In February the top row counts PT = 300; in other months it counts PT = 200.
                    ' A February row stored with PT = 200 is therefore not counted in j.
                    If cboMonths.Text.ToUpper = "FEB" Then
                        j = dsPrevTaxes.Tables(0).Select("PT=300").Length
                        If dsPrevTaxes.Tables(0).Select("PT=300").Length > 0 Then
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = dsPrevTaxes.Tables(0).Select("PT=300").Length
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 300
                        Else
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = 0
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = 0
                        End If
                        sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 4).Text = sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text
                        Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                        dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    Else
                        j = dsPrevTaxes.Tables(0).Select("PT=200").Length
                        If dsPrevTaxes.Tables(0).Select("PT=200").Length <> 0 Then
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = dsPrevTaxes.Tables(0).Select("PT=200").Length
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) * 200
                        Else
                            sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text = 0
                            sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text = 0
                        End If
                        sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 4).Text = sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text
                        Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                        dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Text)
                    End If
                    ' Row 2 gets every row not counted in rows 3 or 4, with an amount of 0. For
                    ' example, 10 rows with 3 at 175 and 2 at 200 give 10 - 3 - 2 = 5. Rows 0 and
                    ' 1 are not written in this branch.
                    sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text = dsPrevTaxes.Tables(0).Rows.Count - i - j
                    sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text = 0
                    Me.txtTaxAmount.Text = Val(Me.txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    dblTot = dblTot + Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Text)
                    sprEmployeeMonthly_Sheet1.Cells(cboMonths.SelectedIndex, 2).Text = sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text
                    Me.labReadOnly.Visible = True

                End If

            End If

            ' The tax box is set to the sum of the slab amounts. When no allowance column is
            ' configured, this sum is 0.
            Me.txtTaxAmount.Text = dblTot
        Catch ex As Exception
            ' Any failure, whether in the query, a date parse or a grid write, is logged under
            ' this method's name. The grids keep whatever cells were written before the failure.
            LogError(ex.Message, "LoadFormFromComputation", True)
        Finally
            ' Clears the shared SQL text and command fields, and closes the shared reader if one
            ' exists, whether or not the load succeeded.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

#End Region
#End Region

End Class
