Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the months of the organisation's year in cboMonth: MAR to FEB when its latest year
    ''' settings (up to the year chosen on the organisation screen) start the year in March,
    ''' otherwise APR to MAR.
    ''' </summary>
    Private Sub LoadMonthCombo()
        Dim strStartingYear As String = "APR"
        Try
            StrSql = "Select StartingYear From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo And FinancialYear=(Select Max(FinancialYear)" & _
                     " From [Deductor FY Range Info] Where DeductorAssesseeNo=@AssesseeNo And FinancialYear<=@FY)"
            CheckDatabaseConnection()
            Dim cmdYear As New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdYear.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            cmdYear.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            Dim objStart As Object = cmdYear.ExecuteScalar()
            If objStart IsNot Nothing AndAlso Not IsDBNull(objStart) Then strStartingYear = UCase(Trim(objStart.ToString))
        Catch ex As Exception
            LogError(ex.Message, "frmRequestApproval - LoadMonthCombo", True)
        End Try
        cboMonth.Items.Clear()
        If strStartingYear = "MAR" Then
            cboMonth.Items.AddRange(New String() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
        Else
            cboMonth.Items.AddRange(New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        End If
    End Sub

End Class
