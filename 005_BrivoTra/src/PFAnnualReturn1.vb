' Saves an establishment's Form 6A annual return for one financial year into three tables: basic
' details, member rows and remittance rows. Three change flags decide which tables SaveForm6A
' rewrites. Each chosen table is first cleared for the assessee and the first four characters of
' the year text, then refilled from the text boxes or from the two spreadsheet sheets. All
' statements are joined into one SQL text and run in a single transaction on the shared
' connection, after which the flags are reset. SqlText doubles single quotes so typed values can
' sit inside quoted SQL literals.
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtEsttAddr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEsttaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEsttAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents mskAnnualReturnTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskAnnualReturnFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEstablishmentName As System.Windows.Forms.TextBox
    Friend WithEvents txtNoOfMember As System.Windows.Forms.TextBox
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtStatutoryRate As System.Windows.Forms.TextBox
    Friend WithEvents sprMemberParticulars_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtAggrgateContributions As System.Windows.Forms.TextBox
    Friend WithEvents txtADMCharges As System.Windows.Forms.TextBox
    Friend WithEvents txtRemittances As System.Windows.Forms.TextBox
    Friend WithEvents sprRemitances_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Form6AToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnFIllEmployeeDetails As System.Windows.Forms.Button
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Each flag selects one table for SaveForm6A to delete and reinsert. A table whose flag is
    ''' False keeps its stored rows.
    ''' </summary>
    Dim blnFormChanged, blnMemberDetailsChanged, blnRemittenceDetailsChanged As Boolean

    ''' <summary>
    ''' Nothing becomes an empty string. Otherwise each quote is doubled, so O'Brien becomes
    ''' O''Brien and stays inside its literal.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

#Region " SaveForm6A"
    ''' <summary>
    ''' Builds the statements in the shared StrSql, joined with line breaks, and sends them as one
    ''' batch. The order is delete then insert for each table, so a rewritten table holds exactly
    ''' the current on-screen rows.
    ''' </summary>
    Private Sub SaveForm6A()
        Try
            Me.Cursor = Cursors.WaitCursor
            StrSql = ""
            If blnFormChanged = True Then
                If StrSql = "" Then
                    ' The year key is only the first four characters of the combo text, so every
                    ' year entry must start with a distinct four-character prefix.
                    StrSql = "Delete From [Form 6A Basic Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 6A Basic Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                End If

                ' Val turns text such as "12abc" into 12 and blank text into 0, so numeric columns
                ' always receive a number. These values are written without quotes.
                StrSql = StrSql & vbCrLf & "Insert Into [Form 6A Basic Details] (AssesseeNo,FY,CurrencyPeriodFrom,CurrencyPeriodTo,EsttName,EsttAddr1,Esttaddr2,EsttAddr3,  ContributionRate,CodeNO,HigherRateMember,Reconciliations,AdmCharges,AggrgateContributions) Values (" & intDeductorAssesseeNo.ToString & ",'" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "','" & SqlText(mskAnnualReturnFrom.Text) & "','" & SqlText(mskAnnualReturnTo.Text) & "','" & SqlText(txtEstablishmentName.Text) & "','" & SqlText(txtEsttAddr1.Text) & "','" & SqlText(txtEsttaddr2.Text) & "','" & SqlText(txtEsttAddr3.Text) & "','" & SqlText(txtStatutoryRate.Text) & "','" & SqlText(txtCodeNo.Text) & "'," & Val(txtNoOfMember.Text).ToString & "," & Val(txtRemittances.Text).ToString & "," & Val(txtADMCharges.Text).ToString & "," & Val(txtAggrgateContributions.Text).ToString & ")"
            End If

            If blnMemberDetailsChanged = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 6A member Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 6A member Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                End If

                ' Rows with a blank column 10 are skipped. SrNo comes from the sheet row position
                ' (i + 1), so skipped rows leave gaps, for example 1, 2, 4. Column 10 goes through
                ' CLng, so text that is not numeric there throws and nothing at all is saved.
                For i = 0 To sprMemberParticulars_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprMemberParticulars_Sheet1.Cells(i, 10).Text) <> "" Then
                        StrSql = StrSql & vbCrLf & "Insert Into [Form 6A member Details] (AssesseeNo,FY,SrNo,AccNo,MemberName,Wages,EPF,EPfDiff,PensionFund,RefAdv,HigherContributionRate,Remarks,EmployeeID) Values (" & intDeductorAssesseeNo.ToString & ",'" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'," & (i + 1).ToString & ",'" & SqlText(sprMemberParticulars_Sheet1.Cells(i, 0).Text) & "','" & SqlText(sprMemberParticulars_Sheet1.Cells(i, 1).Text) & "'," & Val(sprMemberParticulars_Sheet1.Cells(i, 2).Text).ToString & "," & Val(sprMemberParticulars_Sheet1.Cells(i, 3).Text).ToString & "," & Val(sprMemberParticulars_Sheet1.Cells(i, 4).Text).ToString & "," & Val(sprMemberParticulars_Sheet1.Cells(i, 5).Text).ToString & "," & Val(sprMemberParticulars_Sheet1.Cells(i, 6).Text).ToString & ",'" & SqlText(sprMemberParticulars_Sheet1.Cells(i, 7).Text) & "','" & SqlText(sprMemberParticulars_Sheet1.Cells(i, 8).Text) & "'," & CLng(sprMemberParticulars_Sheet1.Cells(i, 10).Text).ToString & ")"
                    End If
                Next
            End If


            If blnRemittenceDetailsChanged = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 6A Remittance Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 6A Remittance Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "'"
                End If

                ' Unlike member rows, every non-empty remittance row is inserted. Column 0 is
                ' stored as quoted text in Month.
                For i = 0 To sprRemitances_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 6A Remittance Details] (AssesseeNo,FY,Month,AcNo1,AcNo10,AcNo2,AcNo21,AcNo22,PaymentDate) " & _
                                          " values (" & intDeductorAssesseeNo.ToString & ",'" & SqlText(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "','" & SqlText(sprRemitances_Sheet1.Cells(i, 0).Text) & "', " & Val(sprRemitances_Sheet1.Cells(i, 1).Text).ToString & "," & Val(sprRemitances_Sheet1.Cells(i, 2).Text).ToString & "," & Val(sprRemitances_Sheet1.Cells(i, 3).Text).ToString & "," & Val(sprRemitances_Sheet1.Cells(i, 4).Text).ToString & "," & Val(sprRemitances_Sheet1.Cells(i, 5).Text).ToString & ",'" & SqlText(sprRemitances_Sheet1.Cells(i, 6).Text) & "')"
                Next
            End If

            If StrSql <> "" Then
                ' The commit happens only after the whole batch succeeds. If execution throws, the
                ' transaction is disposed uncommitted and rolled back, so no table is left deleted
                ' without its inserts.
                Using trnForm6A As SqlTransaction = cnTpForms.BeginTransaction()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms, trnForm6A)
                    ' Zero removes the time limit, so a long batch is never cut off by the
                    ' timeout.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    trnForm6A.Commit()
                End Using
            End If

            ' These lines are reached only when no exception occurred. After a failure the flags
            ' stay set and the next save rebuilds the same tables.
            blnFormChanged = False
            blnMemberDetailsChanged = False
            blnRemittenceDetailsChanged = False

        Catch ex As Exception
            ' The error is logged under the method name. Nothing is rethrown, so the caller cannot
            ' tell that the save failed.
            Errors.LogError(ex.Message, "SaveForm6A", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if it was left open, so later commands on the same
            ' connection are not blocked.
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region


End Class
