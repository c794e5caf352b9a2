' Sets this form as an MDI child of frmTaxProMainForm and fills cboChallanList1 with the current
' assessee's challans that match strChallanNo and the year chosen in cboAssessmentYear. Each row
' becomes one text item joining year range, challan date, total and ChallanID with pipes.
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm


    End Sub


#Region "LoadAssesseeChallan"
    Private Sub LoadAssesseeChallan()
        Dim FirstChallanDataReader As SqlClient.SqlDataReader = Nothing
        Try
            Dim FirstChallanCommand As New SqlClient.SqlCommand

            ' Newest challan date comes first, then newest year, then lowest ChallanID; a null or
            ' empty AY is excluded because the year label below parses it.
            Dim ChallanSql As String = "SELECT ChallanID, AY, ChallanNo, ChallanDate, TaxApplicable,Total  FROM Challan WHERE AssesseeNo = " & intDeductorAssesseeNo.ToString & "  And ChallanNo = @ChallanNo And AY=@AY And AY Is Not Null And AY <> ''  ORDER BY ChallanDate DESC,AY DESC ,ChallanID ASC"

            FirstChallanCommand = New SqlClient.SqlCommand(ChallanSql, cnTpForms)
            FirstChallanCommand.Parameters.AddWithValue("@ChallanNo", If(strChallanNo, ""))
            FirstChallanCommand.Parameters.AddWithValue("@AY", Strings.Left(cboAssessmentYear.Text, 4))

            FirstChallanDataReader = FirstChallanCommand.ExecuteReader

            Dim Asyear As String


            If FirstChallanDataReader.HasRows Then

                While FirstChallanDataReader.Read
                    ' Builds a year range: AY "2023" gives "2023-2024".
                    Asyear = FirstChallanDataReader("AY") + "-" + (Convert.ToInt16(FirstChallanDataReader("AY")) + 1).ToString
                    cboChallanList1.Items.Add(Asyear + " |  " + IIf(IsDBNull(FirstChallanDataReader("ChallanDate")), "", FirstChallanDataReader("ChallanDate")) + " | " + " " + FirstChallanDataReader("Total").ToString + " | " + " " + FirstChallanDataReader("ChallanID").ToString)


                End While
                ChallanSql = Nothing
                FirstChallanDataReader.Close()
                ' Selects the first, newest challan; with no rows the selection is cleared
                ' instead.
                cboChallanList1.SelectedIndex = 0
            Else
                ChallanSql = Nothing
                FirstChallanDataReader.Close()
                cboChallanList1.SelectedIndex = -1
            End If

            FirstChallanDataReader.Close()

        Catch exp As Exception
            LogError(exp.Message, "LoadAssesseeChallan", True)
        Finally
            If FirstChallanDataReader IsNot Nothing AndAlso Not FirstChallanDataReader.IsClosed Then FirstChallanDataReader.Close()
            TPFormMain.StrSql = Nothing
        End Try
    End Sub
#End Region

End Class
