' Fills the employee picker for the current deductor, and creates quarterly TDS transaction rows
' for monthly deductions that have none yet. Both data methods share form-level state (strSql,
' sqlCmdTPForms, sqlReaderTPForms, the cnTpForms connection, intDeductorId and
' intDeductorAssesseeNo), and each clears that state in its Finally block so the next caller
' starts fresh. The saving method numbers new rows through the shared lnTransactionID, continuing
' from the highest ID already stored for the financial year. FormSettings applies the optional
' colour theme by borrowing images from another form, and FindMonthNo turns month codes into
' calendar numbers.
Imports TaxPro_Classes
Imports TaxPro_BusinessObjects
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports TeamNet.Data.FileExport
Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maximizes the form and shows the deductor name. When blnApplyColorTheme is set, it copies
    ''' background images from buttons on frmAttaindenceRegForm; with the flag off, every control
    ''' keeps its designer image.
    ''' </summary>
    Private Sub FormSettings()
        ' Sets the Form Setting
        Me.ControlBox = True
        Me.WindowState = FormWindowState.Maximized
        lblTANName.Text = strDeductorName
        'Application the Color Them if any selected

        If blnApplyColorTheme = True Then
            ' The form itself takes Button5's image and the side panels take btnbackGround's
            ' image, while the middle panel and every action button below take Button6's image.
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage

            pnlChangeMonth.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            pnlChangePeriod.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            pnlMiddlepanel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF10.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF11.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF2.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF6.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF8.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnF9.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butSaveTransaction.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnGenerate24Q.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnAdjustChallan.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnAdjustChallanCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnChangeQuarter.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

        End If
    End Sub
    ''' <summary>
    ''' Builds one employee query for this deductor, fills dtEmp through daEmp, then runs the same
    ''' query again through a reader to fill cboEmployeeList1 with "All" followed by names. Errors
    ''' are logged, not raised, so on failure the combo may hold only "All" or a partial list.
    ''' </summary>
    Private Sub LoadEmployeeList()
        Try
            'Load Employee List
            strSql = "Select FirstName,MiddleName,LastName,EmployeeId ,Designation,PAN,JoinDate,LeavingDate,EmpID From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " "
            ' Show_R keeps employees whose ERUA is 1 or null, and Show_U keeps ERUA = 0. Any other
            ' setting adds no ERUA filter.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    strSql = strSql & " And (ERUA=1 Or ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    strSql = strSql & " And ERUA=0"
                Case Else


            End Select
            ' Index -1 (nothing chosen) or 0 (the first entry) means no branch filter. Otherwise
            ' the upper-cased Branch column is compared with the upper-cased combo text, so a
            ' branch typed as "north" still matches "NORTH".
            Select Case cboBranch.SelectedIndex
                Case -1, 0
                    strSql = strSql
                Case Else
                    strSql = strSql & " And Upper(Branch)=@Branch"
            End Select
            strSql = strSql & " Order By FirstName"
            ' dtEmp keeps the full rows (IDs, PAN, join and leaving dates) while the combo only
            ' gets names. Both come from the same query sorted by FirstName, so combo item n
            ' matches dtEmp row n-1 as long as the data does not change between the two reads.
            daEmp = New SqlDataAdapter(strSql, cnTpForms)
            daEmp.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            dsEmp = New DataSet
            daEmp.Fill(dsEmp, "Emp")
            dtEmp = New DataTable
            dtEmp = dsEmp.Tables("Emp")
            sqlCmdTPForms = New SqlCommand(strSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            ' ExecuteReader needs cnTpForms to be open already; unlike the adapter's Fill above,
            ' it does not open a closed connection itself.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            cboEmployeeList1.Items.Clear()
            cboEmployeeList1.Items.Add("All")
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    ' A null name part becomes empty text and the parts are joined by single
                    ' spaces, so a missing middle name gives "First  Last" with two spaces.
                    strName = IIf(IsDBNull(sqlReaderTPForms.Item(0)), "", sqlReaderTPForms.Item(0))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms.Item(1)), "", sqlReaderTPForms.Item(1))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms.Item(2)), "", sqlReaderTPForms.Item(2))
                    cboEmployeeList1.Items.Add(strName)
                End While

            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadEmployeeList", True)
        Finally
            ' Runs even after an error: it clears the shared query text and command and closes the
            ' reader, which frees cnTpForms for the next command.
            strSql = Nothing
            sqlCmdTPForms = Nothing
            If Not (sqlReaderTPForms Is Nothing) Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Creates quarterly transaction rows for monthly TDS records (TDSDeducted &gt; 0) that have no
    ''' quarterly row for the same employee, assessee and month. New rows get consecutive
    ''' TransactionIDs and are inserted through a command builder. Errors are logged, not raised.
    ''' </summary>
    Private Sub SaveTransactionFromPaymentDetails()
        Try
            Dim strName As String
            Dim dtQuarterTDSDetails As New DataSet
            Dim intLoopCount As Integer
            Dim adpTransaction As New SqlDataAdapter
            ' When chkFillFromMonth is checked, the quarter code picks months by name, falling
            ' back to the date range for any other quarter text. When it is unchecked, both sides
            ' are filtered by PeriodFrom–PeriodTo.
            If chkFillFromMonth.Checked = True Then
                ' X holds the existing quarterly rows for this assessee, FY and quarter, and Y
                ' holds the monthly TDS rows. Y RIGHT JOIN X on employee, assessee and month keeps
                ' every Y row, leaving X columns null where no quarterly row exists. The inner
                ' join to EmployeeInfo then limits results to this deductor's employees and adds
                ' names and PAN.
                strSql = "Select FirstName,MiddleName,LastName ,PAN ,EmployeeID as MasterID,Z.* From [EmployeeInfo] Inner Join (Select X.*,Y.* From " _
                     & "(Select EmployeeID AS TransEmployeeId,TransactionID,MonthName As TransMonthName, DeductionDate,DateofPayment as PaymentDate, " _
                    & "DeductorAssesseeNo as TransDEductorAssesseeNo From [Employee Quarterly TDS Details] " _
                    & " Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " _
                    & " And Quarter=@Quarter"
                ' Quarters follow an April–March year: Q1 is APR–JUN, Q2 JUL–SEP, Q3 OCT–DEC and
                ' Q4 JAN–MAR.
                If cboQuarter.Text = "Q1" Then
                    strSql = strSql & " And MonthName IN ('APR','MAY','JUN')) X "
                ElseIf cboQuarter.Text = "Q2" Then
                    strSql = strSql & " And MonthName IN ('JUL','AUG','SEP')) X "
                ElseIf cboQuarter.Text = "Q3" Then
                    strSql = strSql & " And MonthName IN ('OCT','NOV','DEC')) X "
                ElseIf cboQuarter.Text = "Q4" Then
                    strSql = strSql & " And MonthName IN ('JAN','FEB','MAR')) X "
                Else
                    ' Dates are compared by converting text with style 103 (day/month/year), so
                    ' the masked period fields must hold day-first text for the range to select
                    ' the right rows.
                    strSql = strSql & " And Convert(datetime,DeductionDate,103) >= Convert(datetime,@PeriodFrom,103)" _
                        & " And Convert(datetime,DeductionDate,103) <= Convert(datetime,@PeriodTo,103)) X "
                End If
                strSql = strSql & " Right Join (select EmployeeID as TDSID ,MonthName AS TDSMonth ,DeductorAssesseeNo,DateOfPayment," _
                                & "TDSDeducted,Surcharge,EducationCess,TaxableAmount  From [Employee TDS Details]" _
                                & " Where TDSDeducted > 0 "
                If cboQuarter.Text = "Q1" Then
                    strSql = strSql & " And MonthName IN ('APR','MAY','JUN') "
                ElseIf cboQuarter.Text = "Q2" Then
                    strSql = strSql & " And MonthName IN ('JUL','AUG','SEP') "
                ElseIf cboQuarter.Text = "Q3" Then
                    strSql = strSql & " And MonthName IN ('OCT','NOV','DEC') "
                ElseIf cboQuarter.Text = "Q4" Then
                    strSql = strSql & " And MonthName IN ('JAN','FEB','MAR') "
                Else
                    strSql = strSql & " And Convert(datetime,DateOfPayment,103) >=Convert(datetime,@PeriodFrom,103) And Convert(datetime,DateOfPayment,103)<=Convert(datetime,@PeriodTo ,103)"
                End If
                ' In this branch the monthly side is also limited to FY = @FY; the unchecked
                ' branch limits it by the date range only.
                strSql = strSql & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY = @FY) Y On X.TransEmployeeId=Y.TDSID " _
                       & "And X.TransDEductorAssesseeNo=Y.DeductorAssesseeNo " _
                       & " And X.TransMonthName=Y.TDSMonth) Z " _
                       & " On EmployeeID=Z.TDSID Where DeductorID=" & intDeductorId.ToString
            Else
                ' The quarterly side is still limited by FY and Quarter here, but both sides are
                ' cut to the PeriodFrom–PeriodTo range instead of by month names.
                strSql = "Select FirstName,MiddleName,LastName ,PAN ,EmployeeID as MasterID,Z.* From [EmployeeInfo] Inner Join (Select X.*,Y.* From " _
                    & "(Select EmployeeID AS TransEmployeeId,TransactionID,MonthName As TransMonthName, DeductionDate, DateofPayment as PaymentDate , " _
                    & "DeductorAssesseeNo as TransDEductorAssesseeNo From [Employee Quarterly TDS Details]  Where  " _
                    & "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY " _
                    & " And Quarter=@Quarter" _
                    & " And Convert(datetime,DeductionDate,103) >= " _
                    & "Convert(datetime,@PeriodFrom,103)" _
                    & " And Convert(datetime,DeductionDate,103) <= Convert(datetime,@PeriodTo,103)) X " _
                    & " Right Join (select EmployeeID as TDSID ,MonthName AS TDSMonth ,DeductorAssesseeNo,DateOfPayment," _
                    & "TDSDeducted,Surcharge,EducationCess,TaxableAmount  From [Employee TDS Details] Where TDSDeducted > 0  And " _
                    & "Convert(datetime,DateOfPayment,103) >=Convert(datetime, @PeriodFrom,103) And " _
                    & "Convert(datetime,DateOfPayment,103)<=Convert(datetime,@PeriodTo ,103) ANd DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") Y On " _
                    & "X.TransEmployeeId=Y.TDSID And X.TransDEductorAssesseeNo=Y.DeductorAssesseeNo And X.TransMonthName=Y.TDSMonth) Z " _
                    & " On EmployeeID=Z.TDSID Where DeductorID=" & intDeductorId.ToString
            End If
            Dim daTDSDetails As New SqlDataAdapter(strSql, cnTpForms)
            ' FY is the first four characters of the financial year text, so "2023-24" gives
            ' "2023", matching both FinancialYear and FY.
            daTDSDetails.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            daTDSDetails.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            daTDSDetails.SelectCommand.Parameters.AddWithValue("@PeriodFrom", mskPeriodFrom.Text)
            daTDSDetails.SelectCommand.Parameters.AddWithValue("@PeriodTo", mskPeriodTo.Text)
            daTDSDetails.Fill(dtQuarterTDSDetails, "QuarterlyTDSDetails")
            Dim drQuarterTDSDetails() As DataRow
            ' A null TransactionID marks a monthly record with no quarterly row; these are exactly
            ' the rows to create. If there are none, nothing is written.
            drQuarterTDSDetails = dtQuarterTDSDetails.Tables(0).Select("TransactionID Is Null")
            Dim dblTDSAmount As Double
            If drQuarterTDSDetails.Length > 0 Then
                Dim adpExistingQuarterTDSDetails As New SqlDataAdapter
                Dim dsExistingQuarterTDSDetails As New DataSet
                Dim dtExistingQuarterTDSDetails As New DataTable

                ' Loads the quarter's existing rows so the table has the stored schema, which the
                ' SqlCommandBuilder below needs to generate the INSERT.
                strSql = "select * From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" _
                        & intDeductorAssesseeNo.ToString & " And FinancialYear=@FY" _
                        & " And Quarter=@Quarter "
                adpExistingQuarterTDSDetails = New SqlDataAdapter(strSql, cnTpForms)
                adpExistingQuarterTDSDetails.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                adpExistingQuarterTDSDetails.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                adpExistingQuarterTDSDetails.Fill(dsExistingQuarterTDSDetails, "Transaction")
                dtExistingQuarterTDSDetails = dsExistingQuarterTDSDetails.Tables("Transaction")
                ' New IDs continue from the highest TransactionID across the whole financial year
                ' for this assessee, not just this quarter. They start at 1 when none exist; a
                ' maximum of 40 gives new rows 41, 42 and so on.
                strSql = "Select Max(TransactionID) From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                        & " And FinancialYear=@FY "
                sqlCmdTPForms = New SqlCommand(strSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                    lnTransactionID = 1
                Else
                    lnTransactionID = sqlCmdTPForms.ExecuteScalar + 1
                End If
                strSql = Nothing
                sqlCmdTPForms = Nothing
                ' For each missing row, SrNo is the loop index starting at 0, and ChallanID and
                ' ChallanFlag start at 0. TotalTDS is TDS + Surcharge + EducationCess rounded to
                ' two places, so 1000 + 0 + 40.004 gives 1040.
                For intLoopCount = 0 To drQuarterTDSDetails.Length - 1
                    Dim drTransaction As DataRow
                    drTransaction = dtExistingQuarterTDSDetails.NewRow
                    drTransaction("DeductorAssesseeNo") = intDeductorAssesseeNo.ToString
                    drTransaction("FinancialYear") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    drTransaction("Quarter") = cboQuarter.Text
                    drTransaction("ChallanID") = 0
                    drTransaction("SrNo") = intLoopCount.ToString
                    ' A null monthly amount is stored as 0, both in the column and in the running
                    ' total.
                    drTransaction("TDS") = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("TDSDeducted")), 0, drQuarterTDSDetails(intLoopCount).Item("TDSDeducted"))
                    dblTDSAmount = drTransaction("TDS")
                    drTransaction("Surcharge") = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("Surcharge")), 0, drQuarterTDSDetails(intLoopCount).Item("Surcharge"))
                    dblTDSAmount = dblTDSAmount + (drTransaction("Surcharge"))
                    drTransaction("EducationCess") = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("EducationCess")), 0, drQuarterTDSDetails(intLoopCount).Item("EducationCess"))
                    dblTDSAmount = dblTDSAmount + (drTransaction("EducationCess"))
                    ' The payment date is a date; the quarter's rows keep it as dd/MM/yyyy text, as the challan and the return read them.
                    drTransaction("DateofPayment") = If(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("DateofPayment")), DBNull.Value, Format(drQuarterTDSDetails(intLoopCount).Item("DateofPayment"), "dd/MM/yyyy"))
                    strName = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("FirstName")), "", drQuarterTDSDetails(intLoopCount).Item("FirstName"))
                    strName = Trim(strName) + Space(1) + IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("MiddleName")), "", drQuarterTDSDetails(intLoopCount).Item("MiddleName"))
                    strName = Trim(strName) + Space(1) + IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("LastName")), "", drQuarterTDSDetails(intLoopCount).Item("LastName"))
                    drTransaction("EmployeeName") = Trim(strName)
                    drTransaction("EmployeePan") = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("PAN")), "", drQuarterTDSDetails(intLoopCount).Item("PAN"))
                    ' EmployeeID and the name come from EmployeeInfo, and MonthName from the
                    ' monthly side, because the quarterly columns are null for these rows.
                    drTransaction("EmployeeID") = drQuarterTDSDetails(intLoopCount).Item("MasterID")
                    drTransaction("ChallanFlag") = 0
                    ' DeductionDate takes the same formatted payment date, or null when there is
                    ' none.
                    drTransaction("DeductionDate") = drTransaction("DateofPayment")
                    drTransaction("MonthName") = drQuarterTDSDetails(intLoopCount).Item("TDSMonth")
                    drTransaction("ReasonForNonDeduction") = ""
                    drTransaction("TotalTDS") = Math.Round(dblTDSAmount, 2)
                    drTransaction("TransactionID") = lnTransactionID
                    drTransaction("AmountPaid") = IIf(IsDBNull(drQuarterTDSDetails(intLoopCount).Item("TaxableAmount")), 0, drQuarterTDSDetails(intLoopCount).Item("TaxableAmount"))

                    dtExistingQuarterTDSDetails.Rows.Add(drTransaction)
                    lnTransactionID = lnTransactionID + 1
                Next
                Dim objAdpTransactionBuilder As New SqlCommandBuilder
                ' This builder, tied to the adapter, derives the INSERT command from the adapter's
                ' select. Update then inserts only the rows added in the loop, leaving the loaded
                ' rows untouched.
                Dim objLogTransactionBuilder As New SqlCommandBuilder(adpExistingQuarterTDSDetails)
                adpExistingQuarterTDSDetails.Update(dsExistingQuarterTDSDetails, "Transaction")
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "SaveTransactionFromPaymentDetails", True)
        Finally
            ' Clears the shared query text and command whether or not the save succeeded.
            strSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Maps upper-case three-letter month codes to calendar numbers, so APR gives 4 even though it
    ''' opens Q1 above. Any other text, including Nothing, gives 0.
    ''' </summary>
    Private Function FindMonthNo(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "JAN"
                FindMonthNo = 1
            Case "FEB"
                FindMonthNo = 2
            Case "MAR"
                FindMonthNo = 3
            Case "APR"
                FindMonthNo = 4
            Case "MAY"
                FindMonthNo = 5
            Case "JUN"
                FindMonthNo = 6
            Case "JUL"
                FindMonthNo = 7
            Case "AUG"
                FindMonthNo = 8
            Case "SEP"
                FindMonthNo = 9
            Case "OCT"
                FindMonthNo = 10
            Case "NOV"
                FindMonthNo = 11
            Case "DEC"
                FindMonthNo = 12
            Case Else
                FindMonthNo = 0
        End Select
    End Function


End Class
