''' <summary>
''' Lists employees whose transaction PAN fails CheckPan for the current deductor, financial year
''' and period, then writes the PANs shown in the grid back to the transaction table in one batched
''' update. The load handler picks a query by intFormType and fills the grid. The update handler
''' reads the same grid columns back: column 0 is the ID, 1 a tick box, 2 the name, 3 the
''' transaction PAN and 4 the EmployeeInfo PAN. Both handlers share module-level state (StrSql,
''' sqlCmdTPForms, sqlReaderTPForms, cnTpForms and the deductor and period globals) and clear StrSql
''' and sqlCmdTPForms when they finish.
''' </summary>
Public Class frmChangePan
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub frmChangePan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With the theme on, the images are borrowed from buttons on frmAttaindenceRegForm, so
            ' that form's instance must be reachable here.
            If blnApplyColorTheme = True Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                btnUpdate.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' Centres the form horizontally within MaxWidth.
            Me.Left = (MaxWidth - Me.Width) / 2
            StrSql = Nothing
            ' Setting the count to 0 first discards rows from an earlier load; the grid then
            ' starts with 20 blank rows.
            sprPANList_Sheet1.RowCount = 0
            sprPANList_Sheet1.RowCount = 20
            sqlCmdTPForms = New SqlClient.SqlCommand()
            ' Only form types 1 and 4 have a load query; any other type exits here, and the
            ' Finally block still runs.
            Select Case intFormType
                Case 1
                    StrSql = "Select Distinct A.EmployeeId,A.PAN ,B.PAN,B.EmployeeName From [EmployeeInfo] A,[Salary TDS Transaction Details] B Where A.EmployeeId=B.EmployeeId And A.DeductorId=@DeductorId And " + _
                                      " B.EmployeeId IN (Select Distinct EmployeeID From [Salary TDS Transaction Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And PaymentDate>=@FromDate And  PaymentDate<=@ToDate)"
                    ' DateValue throws if the period strings do not parse, and the Catch logs it;
                    ' the dates are sent as MM/dd/yyyy text.
                    sqlCmdTPForms.Parameters.AddWithValue("@FromDate", Format(DateValue(strFromPeriod), "MM/dd/yyyy"))
                    sqlCmdTPForms.Parameters.AddWithValue("@ToDate", Format(DateValue(strToPeriod), "MM/dd/yyyy"))
                    lblPeriod.Text = "Invalid PAN For Period " + strFromPeriod + " To " + strToPeriod
                Case 4
                    StrSql = "Select Distinct A.EmployeeId,A.PAN,B.EmployeePan,B.EmployeeName From [EmployeeInfo] A,[Employee Quarterly TDS Details] B Where A.EmployeeId=B.EmployeeId And A.DeductorId=@DeductorId And " + _
                             "   B.EmployeeId In (Select Distinct EmployeeID From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear=@FY And Quarter=@Quarter)"
                    ' A Nothing quarter is sent as an empty string so the parameter always has a
                    ' value.
                    sqlCmdTPForms.Parameters.AddWithValue("@Quarter", If(strFromPeriod, ""))
                    lblPeriod.Text = "Invalid PAN For Quarter " + strFromPeriod
                Case Else
                    Exit Sub
            End Select
            If StrSql <> Nothing Then
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                ' Only the first four characters of the year are used, e.g. "2023-24" becomes
                ' "2023".
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                ' A timeout of 0 lets the query run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    Dim i As Integer = 0
                    While sqlReaderTPForms.Read
                        ' Keeps one spare row below the last filled one; with 20 rows, reaching i
                        ' = 19 grows the grid to 21.
                        If i >= sprPANList_Sheet1.RowCount - 1 Then sprPANList_Sheet1.RowCount += 1
                        ' A DBNull PAN is checked as "". Only failing PANs are shown, and i
                        ' advances only on shown rows, so valid ones leave no gaps.
                        If CheckPan(IIf(IsDBNull(sqlReaderTPForms(2)) = True, "", sqlReaderTPForms(2))) = False Then
                            sprPANList_Sheet1.Cells(i, 0).Text = sqlReaderTPForms(0)
                            ' Each listed row starts ticked, so Update includes it unless the user
                            ' clears the box.
                            sprPANList_Sheet1.Cells(i, 1).Value = True
                            sprPANList_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms(3)) = True, "", sqlReaderTPForms(3))
                            sprPANList_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms(2)) = True, "", sqlReaderTPForms(2))
                            sprPANList_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms(1)) = True, "", sqlReaderTPForms(1))
                            i += 1
                        End If
                    End While
                End If
                ' Closed here on success; if an exception interrupts the read, the Finally block
                ' closes it instead.
                sqlReaderTPForms.Close()
            End If

        Catch ex As Exception
            LogError(ex.Message, "frmChangePan_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            StrSql = ""
            Dim cmdUpdate As New SqlClient.SqlCommand()
            ' Unticked rows and rows with a blank ID are skipped.
            For i As Integer = 0 To sprPANList_Sheet1.NonEmptyRowCount - 1
                If sprPANList_Sheet1.Cells(i, 1).Value = True And Trim(sprPANList_Sheet1.Cells(i, 0).Text) <> "" Then
                    ' Indexing the names by row gives each statement its own pair (row 3 uses
                    ' @PAN3 and @ID3), so many statements can share one command.
                    Dim strPanParam As String = "@PAN" + i.ToString
                    Dim strIdParam As String = "@ID" + i.ToString
                    Select Case intFormType
                        Case 1
                            ' The shared parameters are added only with the first statement;
                            ' adding them again would duplicate names on the same command.
                            If Trim(StrSql) = "" Then
                                AddPeriodParameters(cmdUpdate, True)
                                StrSql = "Update [Salary TDS Transaction Details] Set PAN=" + strPanParam + " Where  DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And  EmployeeID=" + strIdParam + " And PaymentDate>=@FromDate And  PaymentDate <=@ToDate"
                            Else
                                StrSql = StrSql + vbNewLine + "Update [Salary TDS Transaction Details] Set PAN=" + strPanParam + " Where  DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And  EmployeeID=" + strIdParam + " And PaymentDate>=@FromDate And  PaymentDate <=@ToDate"
                            End If
                        ' Cases 2 and 3 target tables keyed by DeducteeID and PurchaserID. For
                        ' these form types the load handler exits before filling any rows.
                        Case 2
                            If Trim(StrSql) = "" Then
                                AddPeriodParameters(cmdUpdate, True)
                                StrSql = "Update [TDS Other Than Salary Computation Details] Set DeducteePAN=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And DeducteeID=" + strIdParam + " And  FY=@FY And PaymentDate>=@FromDate And PaymentDate<=@ToDate"
                            Else
                                StrSql = StrSql + vbNewLine + "Update [TDS Other Than Salary Computation Details] Set DeducteePAN=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And DeducteeID=" + strIdParam + " And  FY=@FY And PaymentDate>=@FromDate And PaymentDate<=@ToDate"
                            End If
                        Case 3
                            If Trim(StrSql) = "" Then
                                AddPeriodParameters(cmdUpdate, True)
                                StrSql = "Update [TCS Transaction Entry Table] Set PurchaserPAN=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And PurchaserID=" + strIdParam + " And FY=@FY And  PaymentDate>=@FromDate And PaymentDate<=@ToDate"
                            Else
                                StrSql = StrSql + vbNewLine + "Update [TCS Transaction Entry Table] Set PurchaserPAN=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And PurchaserID=" + strIdParam + " And FY=@FY And  PaymentDate>=@FromDate And PaymentDate<=@ToDate"
                            End If
                        Case 4
                            If Trim(StrSql) = "" Then
                                ' The quarterly table is filtered by @Quarter rather than by a
                                ' date range.
                                AddPeriodParameters(cmdUpdate, False)
                                StrSql = "Update [Employee Quarterly TDS Details] Set EmployeePan=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear=@FY And Quarter=@Quarter And EmployeeID =" + strIdParam + " "
                            Else
                                StrSql = StrSql + vbNewLine + "Update [Employee Quarterly TDS Details] Set EmployeePan=" + strPanParam + " Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear=@FY And Quarter=@Quarter And EmployeeID =" + strIdParam + " "
                            End If
                        Case Else
                            ' An unknown form type adds neither a statement nor parameters for the
                            ' row.
                            Continue For
                    End Select
                    ' The value written is column 4, the EmployeeInfo PAN, not the transaction PAN
                    ' shown in column 3.
                    cmdUpdate.Parameters.AddWithValue(strPanParam, If(sprPANList_Sheet1.Cells(i, 4).Text, ""))
                    ' CLng throws on a non-numeric ID; the Catch then logs it before anything
                    ' executes.
                    cmdUpdate.Parameters.AddWithValue(strIdParam, CLng(sprPANList_Sheet1.Cells(i, 0).Text))
                End If
            Next

            ' All statements are joined by newlines and sent in a single ExecuteNonQuery call. If
            ' no row qualified, nothing runs.
            If StrSql <> "" Then
                sqlCmdTPForms = cmdUpdate
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If

        Catch ex As Exception
            LogError(ex.Message, "btnUpdate_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' No reader is opened here; this only closes one left open by an earlier load.
            If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub AddPeriodParameters(ByVal cmd As SqlClient.SqlCommand, ByVal blnDateRange As Boolean)
        cmd.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        cmd.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
        If blnDateRange Then
            cmd.Parameters.AddWithValue("@FromDate", Format(DateValue(strFromPeriod), "MM/dd/yyyy"))
            cmd.Parameters.AddWithValue("@ToDate", Format(DateValue(strToPeriod), "MM/dd/yyyy"))
        Else
            cmd.Parameters.AddWithValue("@Quarter", If(strFromPeriod, ""))
        End If
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' Prints the grid with a fixed title and today's date as dd/MM/yyyy.
        PrintSpreadSheet(sprPANList, "PAN List for Updation.", Format(Today, "dd/MM/yyyy"))
    End Sub

    ''' <summary>
    ''' Hover and leave effects come from frmAttaindenceRegForm and apply only while the theme is
    ''' on.
    ''' </summary>
    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCancel)
        End If
    End Sub
    Private Sub btnCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnCancel.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCancel)
        End If
    End Sub
    Private Sub btnUpdate_MouseHover(sender As Object, e As EventArgs) Handles btnUpdate.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnUpdate)
        End If
    End Sub
    Private Sub btnUpdate_MouseLeave(sender As Object, e As EventArgs) Handles btnUpdate.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnUpdate)
        End If
    End Sub

    Private Sub ExportSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSheetToolStripMenuItem.Click
        ExportoExcel(sprPANList)
    End Sub
    Private Sub sprPANList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPANList.KeyDown
        ' Any error raised by the search is ignored, so a key press never surfaces an exception.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then SearchInSpreadSheet(sprPANList, Keys.F)
        End If
        ' N is tested outside the Control check, so it triggers the search whether or not Ctrl is
        ' held.
        If e.KeyCode = Keys.N Then SearchInSpreadSheet(sprPANList, Keys.N)
    End Sub
End Class
