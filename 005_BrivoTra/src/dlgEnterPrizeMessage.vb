Imports System.Data.SqlClient
''' <summary>
''' Shows the message numbered by intEntpMessageType (employee code generation). The callers show
''' it only while [MessageDisplayStatus] holds no DisplayFlag=1 row for that number; ticking
''' "Do not show this message again" writes that row for the organisation.
''' </summary>
Public Class dlgEnterPrizeMessage

    ''' <summary>
    ''' Numbers 9 to 20 are the code parts of the common settings, 3 to 8 and 22 the reset
    ''' parts of the organisation-wise settings, 21 missing settings.
    ''' </summary>
    Friend Shared Function MessageText(ByVal intMessageType As Integer) As String
        Select Case intMessageType
            Case 3
                Return "No reset condition is defined in the organisation wise code generation settings. The employee code is numbered for the whole organisation."
            Case 4
                Return "Select the Branch / Department of the employee. The employee code is reset on it."
            Case 6
                Return "Select the Level of the employee. The employee code is reset on it."
            Case 7
                Return "Select the Employment Type of the employee. The employee code is reset on it."
            Case 8
                Return "Select the Designation of the employee. The employee code is reset on it."
            Case 9
                Return "The Group Code of the organisation is blank. Define it to generate the employee code."
            Case 10
                Return "The Organisation Code is blank. Define it in the organisation details to generate the employee code."
            Case 11
                Return "The Branch Code of the selected branch is blank. Define it to generate the employee code."
            Case 12
                Return "Select the Branch of the employee to generate the employee code."
            Case 13
                Return "The Department Code of the selected department is blank. Define it to generate the employee code."
            Case 14
                Return "Select the Department of the employee to generate the employee code."
            Case 15
                Return "The Designation Code of the selected designation is blank. Define it to generate the employee code."
            Case 16
                Return "Select the Designation of the employee to generate the employee code."
            Case 17
                Return "The Level Code of the selected level is blank. Define it to generate the employee code."
            Case 18
                Return "Select the Level of the employee to generate the employee code."
            Case 19
                Return "The Employment Type Code of the selected type is blank. Define it to generate the employee code."
            Case 20
                Return "Select the Employment Type of the employee to generate the employee code."
            Case 21
                Return "Employee code generation settings are not defined. Define them in HR > Employee Code Generation."
            Case 22
                Return "The employee code has reached the maximum range defined for it. Change the range in the code generation settings."
            Case Else
                Return "Message " & intMessageType.ToString
        End Select
    End Function

    Private Sub dlgEnterPrizeMessage_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' The callers show the same default instance for every message, so the text is set on
        ' each showing.
        If Not Me.Visible Then Exit Sub
        lblMessage.Text = MessageText(intEntpMessageType)
        chkDoNotShowAgain.Checked = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If chkDoNotShowAgain.Checked Then SaveDisplayStatus(intDeductorAssesseeNo, intEntpMessageType)
        Catch ex As Exception
            Errors.LogError(ex.Message, "dlgEnterPrizeMessage - btnOK_Click", True)
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the DisplayFlag=1 row and adds it to the loaded collection as well, so the message
    ''' stays hidden without reloading the organisation.
    ''' </summary>
    Friend Sub SaveDisplayStatus(ByVal lngAssesseeNo As Long, ByVal intMessageType As Integer)
        CheckDatabaseConnection()
        Dim cmdStatus As New SqlCommand("Delete From [MessageDisplayStatus] Where DeductorAssesseeNo=@DeductorAssesseeNo And MessageType=@MessageType" & vbCrLf & _
                                        "Insert Into [MessageDisplayStatus] (DeductorAssesseeNo,MessageType,DisplayFlag) Values (@DeductorAssesseeNo,@MessageType,1)", cnTpForms)
        cmdStatus.Parameters.AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
        cmdStatus.Parameters.AddWithValue("@MessageType", intMessageType)
        cmdStatus.ExecuteNonQuery()
        If frmOrganisationIndex.MessageCollection IsNot Nothing AndAlso frmOrganisationIndex.MessageCollection.Tables.Count > 0 Then
            Dim tblMessages As DataTable = frmOrganisationIndex.MessageCollection.Tables(0)
            If tblMessages.Columns.Contains("MessageType") And tblMessages.Columns.Contains("DisplayFlag") Then
                Dim drMessage As DataRow = tblMessages.NewRow
                If tblMessages.Columns.Contains("DeductorAssesseeNo") Then drMessage("DeductorAssesseeNo") = lngAssesseeNo
                drMessage("MessageType") = intMessageType
                drMessage("DisplayFlag") = True
                tblMessages.Rows.Add(drMessage)
            End If
        End If
    End Sub
End Class
