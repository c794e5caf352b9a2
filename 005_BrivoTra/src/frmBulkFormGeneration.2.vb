' Rebuilds the certificate list grid each time the certificate generation type changes, filling it
' with distinct rows from the database for the current register. For the TDS register it lists
' deductee and section combinations for the year or per quarter from dsCertificate, or for one
' month through its own date-bounded query. For the two salary registers it lists employees from
' fourth-quarter salary rows, filtered by the return type entered in row 3 of the party grid.
' dsCertificate and adCertificate must already hold the year's query before this handler runs, and
' dtCertificates is replaced on each load.
#Region "Imports"
Imports System
Imports TaxProCode.Errors_Class
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
#End Region

Partial Public Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

#Region "Variables Declaration"
    ''' <summary>
    ''' Set to Nothing before each salary load and rebuilt only when the party grid filter is set,
    ''' so it stays Nothing when that filter is missing.
    ''' </summary>
    Dim adSalaryDEtails As SqlDataAdapter
    ''' <summary>
    ''' Holds salary rows under "SalaryDetails"; it is cleared before every refill because Fill
    ''' appends, and the code reads it back as Tables(0).
    ''' </summary>
    Dim dsSalaryDetails As New DataSet
    ''' <summary>
    ''' Distinct rows bound to the certificate grid; each load replaces it with a new table from
    ''' ToTable, so the Clear calls only empty the previous table.
    ''' </summary>
    Dim dtCertificates As New DataTable
    ''' <summary>
    ''' This handler sets these only in the monthly branch, as dd/MM/yyyy month bounds; the yearly,
    ''' quarterly and salary paths leave whatever values they held.
    ''' </summary>
    Dim strFromDate, strToDate As String
#End Region

#Region "Events - Combo Selected index Changed"
    ''' <summary>
    ''' Reloads the certificate list when the selected index of certificate generation Type combo box changes.
    ''' </summary>
    Private Sub cboCertificateGenerationType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCertificateGenerationType.SelectedIndexChanged

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clears data only, keeping formatting, from row 6 down in the first four columns;
            ' rows 0 to 5 survive, including row 3, which the salary branches read below.
            sprPartyList_Sheet1.ClearRange(6, 0, sprPartyList_Sheet1.NonEmptyRowCount, 4, True)
            ' The list is emptied before any reload, so an early exit or a caught error leaves an
            ' empty grid rather than the previous register's rows.
            sprCertificateList_Sheet1.ClearRange(0, 0, sprCertificateList_Sheet1.NonEmptyRowCount, sprCertificateList_Sheet1.ColumnCount, True)
            dtCertificates.Clear()
            ' An index of -1 means no selection; the Finally block still restores the cursor on
            ' this exit.
            If cboCertificateGenerationType.SelectedIndex = -1 Then Exit Sub

            If intCertificateRegister = CERTIFICATEREGISTER.FORM16A Then

                ' A monthly fill below replaces the year's rows in dsCertificate, so the yearly
                ' and quarterly lists load them again through the year's adapter that
                ' cboFY_SelectedIndexChanged made.
                If cboCertificateGenerationType.SelectedIndex < 2 Then
                    dsCertificate.Clear()
                    adCertificate.Fill(dsCertificate, "CertificateDetails")
                End If
                ' Index 0 is yearly, 1 is quarterly, and every higher index is a month whose text
                ' is used to build a date.
                Select Case cboCertificateGenerationType.SelectedIndex
                    Case 0 ' Yearly
                        strColumnName = {"DudecteePAN", "DudecteeName", "SectionCode"}
                        ' ToTable with True returns distinct combinations, so a deductee with two
                        ' section codes gets two rows.
                        dtCertificates = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)

                        sprCertificateList_Sheet1.DataSource = dtCertificates
                        ' Grid column order (name, PAN, section) differs from the ToTable order;
                        ' binding by column name keeps each field in the right grid column.
                        sprCertificateList_Sheet1.Columns(0).DataField = dtCertificates.Columns("DudecteeName").ColumnName
                        sprCertificateList_Sheet1.Columns(1).DataField = dtCertificates.Columns("DudecteePAN").ColumnName
                        sprCertificateList_Sheet1.Columns(2).DataField = dtCertificates.Columns("SectionCode").ColumnName

                    Case 1 ' Quarterly
                        strColumnName = {"DudecteePAN", "DudecteeName", "Quarter", "SectionCode"}
                        ' Adding Quarter to the distinct key gives a deductee one row for each
                        ' quarter in which they have deductions.
                        dtCertificates = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)

                        sprCertificateList_Sheet1.DataSource = dtCertificates
                        sprCertificateList_Sheet1.Columns(0).DataField = dtCertificates.Columns("DudecteeName").ColumnName
                        sprCertificateList_Sheet1.Columns(1).DataField = dtCertificates.Columns("DudecteePAN").ColumnName
                        sprCertificateList_Sheet1.Columns(2).DataField = dtCertificates.Columns("SectionCode").ColumnName
                        sprCertificateList_Sheet1.Columns(3).DataField = dtCertificates.Columns("Quarter").ColumnName

                    Case Else

                        Dim dt_Mnth1, dt_Mnth2 As Date
                        ' With FY text whose first four characters are 2023 and last four are
                        ' 2024, indexes 2 to 10 build dates in 2023 and indexes from 11 up build
                        ' dates in 2024.
                        If cboCertificateGenerationType.SelectedIndex > 10 Then
                            ' DateValue throws if "01/<month text>/<year>" cannot be parsed, and
                            ' the Catch block then logs it.
                            dt_Mnth1 = DateValue("01/" & cboCertificateGenerationType.Text & "/" & Strings.Right(cboFY.Text, 4))
                            ' This builds the last day of the month from its first day.
                            ' For February 2024 it is 29 February 2024.
                            dt_Mnth2 = dt_Mnth1.AddMonths(1).AddDays(-1)
                        Else
                            dt_Mnth1 = DateValue("01/" & cboCertificateGenerationType.Text & "/" & Strings.Left(cboFY.Text, 4))
                            dt_Mnth2 = dt_Mnth1.AddMonths(1).AddDays(-1)
                        End If

                        If IsDate(dt_Mnth1) = False Then Exit Sub
                        If IsDate(dt_Mnth2) = False Then Exit Sub

                        strFromDate = Format(dt_Mnth1, "dd/MM/yyyy").ToString
                        strToDate = Format(dt_Mnth2, "dd/MM/yyyy").ToString

                        ' Fill appends to an existing table, so this clear keeps the month's rows
                        ' from mixing with the year's rows.
                        dsCertificate.Clear()
                        ' Joins each TDS row to its challan by challan serial, quarter and return
                        ' type, skipping deleted rows and rows with no TDS date. DateOfTDS is text
                        ' read with style 103 (day first) and compared inclusively with MM/dd/yyyy
                        ' literals for the month's first and last day.
                        StrSql = "Select A.*,B.* From [Form 26Q TDS Details] A INNER JOIN " _
                                & "( Select Quarter,ReturnType,SectionCode,Interest,Other, " _
                                & " ChqNo,BankBranchCode,DateOfChallan,ChallanNo,SrNo " _
                                & " From [Form 26Q Challan Details] " _
                                & " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY " _
                                & " And SrNo Is Not Null And SrNo <> 0) B " _
                                & " On A.ChallanRowNo=B.SrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " _
                                & " Where  A.AY=@AY And A.AssesseeNo=" & intDeductorAssesseeNo.ToString & "" _
                                & " And Upper(A.UpdationMode) <> 'DELETE' " _
                                & " And DateOfTDS Is Not Null And DateOfTDS <> ''" _
                                & " And Convert(DATETIME,DateOfTDS,103)>='" & Format(dt_Mnth1, "MM/dd/yyyy") & "'" _
                                & " And Convert(DATETIME,DateOfTDS,103)<='" & Format(dt_Mnth2, "MM/dd/yyyy") & "'" _
                                & " Order By A.Quarter,A.ReturnType,A.DudecteePAN,A.DudecteeName"

                        Dim adMonthCertificate As New SqlDataAdapter(StrSql, cnTpForms)
                        ' One parameter supplies both @AY references; its value is the last four
                        ' characters of the FY text.
                        adMonthCertificate.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                        ' The rows go back into "CertificateDetails", which the lines below read
                        ' as Tables(0).
                        adMonthCertificate.Fill(dsCertificate, "CertificateDetails")

                        strColumnName = {"DudecteePAN", "DudecteeName", "SectionCode"}
                        ' The monthly list has no Quarter in its key, so it matches the yearly
                        ' layout.
                        dtCertificates = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)

                        sprCertificateList_Sheet1.DataSource = dtCertificates
                        sprCertificateList_Sheet1.Columns(0).DataField = dtCertificates.Columns("DudecteeName").ColumnName
                        sprCertificateList_Sheet1.Columns(1).DataField = dtCertificates.Columns("DudecteePAN").ColumnName
                        sprCertificateList_Sheet1.Columns(2).DataField = dtCertificates.Columns("SectionCode").ColumnName

                End Select

            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16Corporate Then


                dtCertificates.Clear()
                adSalaryDEtails = Nothing
                dsSalaryDetails.Clear()

                ' Row 3 of the party grid carries a checkbox in column 1 and the return type text
                ' in column 2; both must be set, or the list stays empty.
                If sprPartyList_Sheet1.Cells(3, 1).Value = True And Trim(sprPartyList_Sheet1.Cells(3, 2).Text) <> "" Then
                    ' Only Q4 salary rows are read. The left join keeps employees who have no
                    ' deduction rows but repeats an employee once per deduction, and the distinct
                    ' step below collapses those repeats.
                    StrSql = "Select A.*,B.* From [Form 24Q Sal DetailNew] A " _
                        & "LEFT JOIN (Select Quarter,ReturnType,SalDetailSrNo,UnderSection,SectionID,GrossAmount, " _
                        & "QualifyingAmount,DeductibleAmount,DeductionFor From [Form 24Q Deduction Detail] " _
                        & "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY " _
                        & "And  SalDetailSrNo Is Not Null And SalDetailSrNo <> 0 ) B " _
                        & "On A.SrNo=B.SalDetailSrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " _
                        & "Where A.AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  A.AY=@AY " _
                        & "And A.Quarter='Q4' And Upper(A.ReturnType)=@ReturnType " _
                        & "And Upper(A.Mode)<>'DELETE' Order By  A.EmployeePAN,A.EmployeeName"

                    adSalaryDEtails = New SqlDataAdapter(StrSql, cnTpForms)
                    adSalaryDEtails.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                    ' The return type is upper-cased to match Upper(A.ReturnType) in the query.
                    adSalaryDEtails.SelectCommand.Parameters.AddWithValue("@ReturnType", UCase(sprPartyList_Sheet1.Cells(3, 2).Text))
                    adSalaryDEtails.Fill(dsSalaryDetails, "SalaryDetails")

                    strColumnName = {"EmployeeName", "EmployeePAN"}
                    ' One row per name and PAN pair; here the grid binds by position, so grid
                    ' column 0 is the name and column 1 is the PAN.
                    dtCertificates = dsSalaryDetails.Tables(0).DefaultView.ToTable(True, strColumnName)

                    sprCertificateList_Sheet1.DataSource = dtCertificates
                    sprCertificateList_Sheet1.Columns(0).DataField = dtCertificates.Columns(0).ColumnName
                    sprCertificateList_Sheet1.Columns(1).DataField = dtCertificates.Columns(1).ColumnName

                End If
            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then


                dtCertificates.Clear()
                adSalaryDEtails = Nothing
                dsSalaryDetails.Clear()

                ' Same query and binding as the corporate branch, so a change to one should be
                ' checked against the other.
                If sprPartyList_Sheet1.Cells(3, 1).Value = True And Trim(sprPartyList_Sheet1.Cells(3, 2).Text) <> "" Then
                    StrSql = "Select A.*,B.* From [Form 24Q Sal DetailNew] A " _
                        & "LEFT JOIN (Select Quarter,ReturnType,SalDetailSrNo,UnderSection,SectionID,GrossAmount, " _
                        & "QualifyingAmount,DeductibleAmount,DeductionFor From [Form 24Q Deduction Detail] " _
                        & "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY " _
                        & "And  SalDetailSrNo Is Not Null And SalDetailSrNo <> 0 ) B " _
                        & "On A.SrNo=B.SalDetailSrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " _
                        & "Where A.AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  A.AY=@AY " _
                        & "And A.Quarter='Q4' And Upper(A.ReturnType)=@ReturnType " _
                        & "And Upper(A.Mode)<>'DELETE' Order By  A.EmployeePAN,A.EmployeeName"

                    adSalaryDEtails = New SqlDataAdapter(StrSql, cnTpForms)
                    adSalaryDEtails.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                    adSalaryDEtails.SelectCommand.Parameters.AddWithValue("@ReturnType", UCase(sprPartyList_Sheet1.Cells(3, 2).Text))
                    adSalaryDEtails.Fill(dsSalaryDetails, "SalaryDetails")

                    strColumnName = {"EmployeeName", "EmployeePAN"}
                    dtCertificates = dsSalaryDetails.Tables(0).DefaultView.ToTable(True, strColumnName)

                    sprCertificateList_Sheet1.DataSource = dtCertificates
                    sprCertificateList_Sheet1.Columns(0).DataField = dtCertificates.Columns(0).ColumnName
                    sprCertificateList_Sheet1.Columns(1).DataField = dtCertificates.Columns(1).ColumnName

                End If


            End If


            ' The column count is set back to 4 after binding; for the salary lists, columns 2 and
            ' 3 stay unbound.
            sprCertificateList_Sheet1.ColumnCount = 4
            sprCertificateList_Sheet1.Columns(0).Width = 229
            sprCertificateList_Sheet1.Columns(1).Width = 164
            sprCertificateList_Sheet1.Columns(2).Width = 126
            sprCertificateList_Sheet1.Columns(3).Width = 60


        Catch ex As Exception
            ' The error is logged under this handler's name, and the grid keeps whatever was bound
            ' before the failure.
            LogError(ex.Message, "cboCertificateGenerationType_SelectedIndexChanged", True)
        Finally
            ' Shared module-level objects are reset here; the reader is closed only when one
            ' exists, and the cursor returns to default on every path, including the early exits.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


#End Region

End Class
