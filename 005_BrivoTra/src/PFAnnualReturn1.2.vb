' Loads a saved annual PF return (Form 6A) for the current assessee and financial year into text
' boxes and two spreadsheet grids, and can blank those controls again. The Load handler fills the
' establishment name, address and code number from the organisation index form and a database
' lookup, then copies that form's financial year list and selection. LoadForm6A runs three queries
' in turn, each filtered by intDeductorAssesseeNo and the first four characters of
' cboFinancialYear. They reuse the shared StrSql, sqlCmdTPForms and sqlReaderTPForms fields on
' cnTpForms, so each reader is closed before the next command runs. After loading, the three
' change flags are reset.
Imports System.Data.SqlClient
Partial Public Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTotalNoOfContributions As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFillFromPaymentDetails As System.Windows.Forms.Button
    Friend WithEvents btnFillFromChallan As System.Windows.Forms.Button

#Region "User Defined Functions"
    ''' <summary>
    ''' Fills the form in three stages: basic details into the text boxes, member rows into
    ''' sprMemberParticulars, and monthly remittances into sprRemitances. On any exception the
    ''' message is logged, and the stages already done stay on screen.
    ''' </summary>
    Private Sub LoadForm6A()
        Try
            'Load  Basic Details of form 6A
            StrSql = "Select * From [Form 6A Basic Details]" & _
                    " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And FY=@FY"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' Only the leading four characters of the year text are sent, so a year shown as
            ' "2010-2011" is matched against FY "2010".
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first matching row is read; with no row, the text boxes keep whatever they
            ' held before.
            If sqlReaderTPForms.Read Then
                txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttName")), "", sqlReaderTPForms.Item("EsttName"))
                txtEsttAddr1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttAddr1")), "", sqlReaderTPForms.Item("EsttAddr1"))
                txtEsttaddr2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Esttaddr2")), "", sqlReaderTPForms.Item("Esttaddr2"))
                txtEsttAddr3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttAddr3")), "", sqlReaderTPForms.Item("EsttAddr3"))
                txtStatutoryRate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ContributionRate")), "", sqlReaderTPForms.Item("ContributionRate"))
                ' The inner IIf turns a null into 0, and the outer IIf blanks any value that is
                ' zero or negative. A stored 0 or NULL therefore shows as an empty box, while 5
                ' shows as "5". The same pattern is used for the next three boxes and for the
                ' numeric grid cells below.
                txtNoOfMember.Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("HigherRateMember")), 0, sqlReaderTPForms.Item("HigherRateMember")) <= 0, "", sqlReaderTPForms.Item("HigherRateMember"))
                txtRemittances.Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("Reconciliations")), 0, sqlReaderTPForms.Item("Reconciliations")) <= 0, "", sqlReaderTPForms.Item("Reconciliations"))
                txtADMCharges.Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("AdmCharges")), 0, sqlReaderTPForms.Item("AdmCharges")) <= 0, "", sqlReaderTPForms.Item("AdmCharges"))
                txtAggrgateContributions.Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("AggrgateContributions")), 0, sqlReaderTPForms.Item("AggrgateContributions")) <= 0, "", sqlReaderTPForms.Item("AggrgateContributions"))
            End If
            ' Without multiple active result sets, a connection allows only one open reader, so
            ' this reader must be closed before the member query executes.
            sqlReaderTPForms.Close()
            'End of Basic Details
            StrSql = "Select A.EmployeeID AS MasterID,A.FirstName,A.MiddleName,A.LastName,B.* From [EmployeeInfo] A , [Form 6A member Details] B" & _
                    " Where A.EmployeeID=B.EmployeeID And " & _
                    " A.DeductorID=" & intDeductorId.ToString & " And B.AssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And B.FY=@FY" & _
                    " Order By A.FirstName"

            ' Member details are joined to EmployeeInfo on EmployeeID, limited to this deductor
            ' and assessee, and ordered by first name. The order of the query results becomes the
            ' order of the grid rows.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                Dim intCount As Integer = 0
                ' Rows are written from grid row 0 downward, one per record; rows past the last
                ' record keep any earlier contents.
                While sqlReaderTPForms.Read
                    'Loads Particulars of Member from database
                    sprMemberParticulars_Sheet1.Cells(intCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AccNo")), "", sqlReaderTPForms.Item("AccNo"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MemberName")), "", sqlReaderTPForms.Item("MemberName"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 2).Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("Wages")), 0, sqlReaderTPForms.Item("Wages")) <= 0, "", sqlReaderTPForms.Item("Wages"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 3).Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("EPF")), 0, sqlReaderTPForms.Item("EPF")) <= 0, "", sqlReaderTPForms.Item("EPF"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 4).Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("EPfDiff")), 0, sqlReaderTPForms.Item("EPfDiff")) <= 0, "", sqlReaderTPForms.Item("EPfDiff"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 5).Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("PensionFund")), 0, sqlReaderTPForms.Item("PensionFund")) <= 0, "", sqlReaderTPForms.Item("PensionFund"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 6).Text = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("RefAdv")), 0, sqlReaderTPForms.Item("RefAdv")) <= 0, "", sqlReaderTPForms.Item("RefAdv"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("HigherContributionRate")), "", sqlReaderTPForms.Item("HigherContributionRate"))
                    sprMemberParticulars_Sheet1.Cells(intCount, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Remarks")), "", sqlReaderTPForms.Item("Remarks"))
                    ' Column 10 stores EmployeeID for each row, and column 9 is not set here. CStr
                    ' fails on a null value, and the Catch then ends the load.
                    sprMemberParticulars_Sheet1.Cells(intCount, 10).Text = CStr(sqlReaderTPForms.Item("EmployeeID"))
                    intCount = intCount + 1
                    ' Keeps at least one spare row after the last filled row. With RowCount 10,
                    ' the ninth record makes intCount 9, and 9 >= 9 inserts a row at index 9, so
                    ' RowCount becomes 11.
                    If intCount >= sprMemberParticulars_Sheet1.RowCount - 1 Then
                        sprMemberParticulars_Sheet1.AddRows(intCount, 1)
                    End If
                End While
            End If
            sqlReaderTPForms.Close()
            'Load Remmitences


            Dim sqlDataAdp As New SqlDataAdapter
            Dim DS As New DataSet
            StrSql = "Select * From [Form 6A Remittance Details]" & _
                    " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And FY=@FY "
            sqlDataAdp = New SqlDataAdapter(StrSql, cnTpForms)
            sqlDataAdp.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlDataAdp.Fill(DS, "remittenceDetails")
            If DS.Tables(0).Rows.Count > 0 Then

                ' Each grid row is matched to the data by the month text in column 0 against the
                ' Month column, and only the first match is used. Grid rows with no match for
                ' their month are left unchanged. Null account amounts show as 0 and a null
                ' payment date shows as blank.
                For j As Integer = 0 To sprRemitances_Sheet1.RowCount - 1
                    If DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'").Length > 0 Then
                        sprRemitances_Sheet1.Cells(j, 1).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo1")), 0, DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo1"))
                        sprRemitances_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo10")), 0, DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo10"))
                        sprRemitances_Sheet1.Cells(j, 3).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo2")), 0, DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo2"))
                        sprRemitances_Sheet1.Cells(j, 4).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo21")), 0, DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo21"))
                        sprRemitances_Sheet1.Cells(j, 5).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo22")), 0, DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("AcNo22"))
                        sprRemitances_Sheet1.Cells(j, 6).Text = IIf(IsDBNull(DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("PaymentDate")), "", DS.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(j, 0).Text & "'")(0).Item("PaymentDate"))
                    End If
                Next j


            End If


        Catch ex As Exception
            LogError(ex.Message, "LoadForm6A", True)
        Finally
            ' Clears the shared command and SQL fields so the next method starts from fresh
            ' objects. Closing the reader here also covers the case where an exception left it
            ' open.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            ' The flags are reset even when loading failed, so the displayed data counts as
            ' unchanged until the user edits it.
            blnFormChanged = False
            blnMemberDetailsChanged = False
            blnRemittenceDetailsChanged = False

        End Try

    End Sub


    ''' <summary>
    ''' Blanks the totals and resets the statutory rate to 12. It clears every non-empty cell of the
    ''' member grid, and clears the remittance grid from column 1 on, so the month labels in column
    ''' 0, which LoadForm6A needs for matching, stay in place. The establishment name and address
    ''' boxes are not touched.
    ''' </summary>
    Private Sub ClearForm6A()
        txtADMCharges.Text = Nothing
        txtAggrgateContributions.Text = Nothing
        txtNoOfMember.Text = Nothing
        txtRemittances.Text = Nothing
        txtStatutoryRate.Text = 12
        txtTotalNoOfContributions.Text = Nothing
        sprMemberParticulars_Sheet1.ClearRange(0, 0, sprMemberParticulars_Sheet1.NonEmptyRowCount, sprMemberParticulars_Sheet1.NonEmptyColumnCount, True)
        sprRemitances_Sheet1.ClearRange(0, 1, sprRemitances_Sheet1.NonEmptyRowCount, sprRemitances_Sheet1.NonEmptyColumnCount, True)
    End Sub

#End Region

    ''' <summary>
    ''' Reapplies the tooltip settings each time the form becomes active, not only on its first
    ''' load.
    ''' </summary>
    Private Sub PFAnnualReturn1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetToolTipSettings(Form6AToolTip)
    End Sub

    ''' <summary>
    ''' Runs once when the form loads, before any LoadForm6A call. The button images come from
    ''' controls on frmAttaindenceRegForm, and the establishment fields come from
    ''' frmOrganisationIndex.
    ''' </summary>
    Private Sub PFAnnualReturn1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.MdiParent = frmTaxProMainForm
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFIllEmployeeDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromChallan.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromPaymentDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            ' The middle and last names are added only if there is a first name, each when it has
            ' text. With no first name, strDeductorName keeps whatever value it already had.
            If Not frmOrganisationIndex.txtFirstName.Text = Nothing Then
                strDeductorName = frmOrganisationIndex.txtFirstName.Text
                If Not frmOrganisationIndex.txtMiddleName.Text = Nothing Then
                    strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtMiddleName.Text
                End If
                If Not frmOrganisationIndex.txtLastName.Text = Nothing Then
                    strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtLastName.Text
                End If
            End If

            txtEstablishmentName.Text = strDeductorName
            ' Address parts are joined with " , " even when a part is empty, so "A" and "" give "A
            ' , ".
            txtEsttAddr1.Text = frmOrganisationIndex.txtAddress1.Text & " , " & frmOrganisationIndex.txtAddress2.Text
            txtEsttaddr2.Text = frmOrganisationIndex.txtAddress3.Text & " , " & frmOrganisationIndex.txtAddress4.Text
            txtEsttAddr3.Text = frmOrganisationIndex.cboCity.Text & " , " & frmOrganisationIndex.cboState.Text

            StrSql = "Select CodeNo From [Deductor PF Details]" & _
                    " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            txtCodeNo.Text = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), "", sqlCmdTPForms.ExecuteScalar)

            cboFinancialYear.Items.Clear()
            ' The year list is copied from the same FinancialYearRange, so the same index selects
            ' the same year text as on the organisation form.
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex


        Catch ex As Exception
            LogError(ex.Message, "PFAnnualReturn1_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

End Class
