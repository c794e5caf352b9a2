' Part of a challan entry form that maps state names and assessment-year text to codes and
' indexes, and responds to user edits of its combo boxes and fee box. Choosing an assessment year
' reloads the assessee's challans, but only once form loading has finished. Choosing a challan
' resets the form, reads the challan id and year from the pipe-separated list entry, and loads
' that challan. Edits to the bank, quarter, section and fee controls set the form-level blnUpdate
' flag, and a fee edit also recalculates the total payment.
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    Public Function EncodeStateForEpayment2(ByVal strState As String) As String
        'Kotak Code Version 1.2 dated 4-Feb-2013

        EncodeStateForEpayment2 = ""

        ' The name is upper-cased before matching, so "goa" returns "12". Any name not listed,
        ' including text with extra spaces, falls to Case Else and returns "99", the same code as
        ' "OTHERS". The empty default set above is therefore never returned.
        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
                EncodeStateForEpayment2 = "03"
            Case "ANDHRA PRADESH"
                EncodeStateForEpayment2 = "02"
            Case "ARUNACHAL PRADESH"
                EncodeStateForEpayment2 = "04"
            Case "ASSAM"
                EncodeStateForEpayment2 = "05"
            Case "BIHAR"
                EncodeStateForEpayment2 = "06"
            Case "CHANDIGARH"
                EncodeStateForEpayment2 = "07"
            Case "DADRA AND NAGAR HAVELI"
                EncodeStateForEpayment2 = "09"
            Case "DAMAN AND DIU"
                EncodeStateForEpayment2 = "11"
            Case "DELHI"
                EncodeStateForEpayment2 = "10"
            Case "GOA"
                EncodeStateForEpayment2 = "12"
            Case "GUJARAT"
                EncodeStateForEpayment2 = "13"
            Case "HARYANA"
                EncodeStateForEpayment2 = "14"
            Case "HIMACHAL PRADESH"
                EncodeStateForEpayment2 = "15"
            Case "JAMMU AND KASHMIR"
                EncodeStateForEpayment2 = "16"
            Case "KARNATAKA"
                EncodeStateForEpayment2 = "18"
            Case "KERALA"
                EncodeStateForEpayment2 = "19"
            Case "LAKHSWADEEP"
                EncodeStateForEpayment2 = "20"
            Case "MADHYA PRADESH"
                EncodeStateForEpayment2 = "21"
            Case "MAHARASHTRA"
                EncodeStateForEpayment2 = "22"
            Case "MANIPUR"
                EncodeStateForEpayment2 = "23"
            Case "MEGHALAYA"
                EncodeStateForEpayment2 = "24"
            Case "MIZORAM"
                EncodeStateForEpayment2 = "25"
            Case "NAGALAND"
                EncodeStateForEpayment2 = "26"
            Case "ORISSA"
                EncodeStateForEpayment2 = "27"
            Case "PONDICHERRY"
                EncodeStateForEpayment2 = "28"
            Case "PUNJAB"
                EncodeStateForEpayment2 = "29"
            Case "RAJASTHAN"
                EncodeStateForEpayment2 = "30"
            Case "SIKKIM"
                EncodeStateForEpayment2 = "31"
            Case "TAMILNADU"
                EncodeStateForEpayment2 = "32"
            Case "TRIPURA"
                EncodeStateForEpayment2 = "33"
            Case "UTTAR PRADESH"
                EncodeStateForEpayment2 = "34"
            Case "WEST BENGAL"
                EncodeStateForEpayment2 = "36"
            Case "CHHATTISGARH"
                EncodeStateForEpayment2 = "08"
            ' This second spelling maps to the same code "08" as the case above, so either
            ' spelling gives one result.
            Case "CHHATISHGARH"
                EncodeStateForEpayment2 = "08"
            Case "UTTARANCHAL"
                EncodeStateForEpayment2 = "35"
            Case "JHARKHAND"
                EncodeStateForEpayment2 = "17"
            Case "OTHERS"
                EncodeStateForEpayment2 = "99"
            Case Else
                EncodeStateForEpayment2 = "99"
        End Select
    End Function
    ''' <summary>
    ''' Counts back from "2023-2024" as 1, adding one per earlier year, down to "1999-2000" as 25.
    ''' The match is on exact text. Any other string hits no case and returns the Long default of 0.
    ''' </summary>
    Function GetAYIndex(ByVal strChallanAY As String) As Long
        Select Case strChallanAY
            Case "2023-2024"
                GetAYIndex = 1
            Case "2022-2023"
                GetAYIndex = 2
            Case "2021-2022"
                GetAYIndex = 3
            Case "2020-2021"
                GetAYIndex = 4
            Case "2019-2020"
                GetAYIndex = 5
            Case "2018-2019"
                GetAYIndex = 6
            Case "2017-2018"
                GetAYIndex = 7
            Case "2016-2017"
                GetAYIndex = 8
            Case "2015-2016"
                GetAYIndex = 9
            Case "2014-2015"
                GetAYIndex = 10
            Case "2013-2014"
                GetAYIndex = 11
            Case "2012-2013"
                GetAYIndex = 12
            Case "2011-2012"
                GetAYIndex = 13
            Case "2010-2011"
                GetAYIndex = 14
            Case "2009-2010"
                GetAYIndex = 15
            Case "2008-2009"
                GetAYIndex = 16
            Case "2007-2008"
                GetAYIndex = 17
            Case "2006-2007"
                GetAYIndex = 18
            Case "2005-2006"
                GetAYIndex = 19
            Case "2004-2005"
                GetAYIndex = 20
            Case "2003-2004"
                GetAYIndex = 21
            Case "2002-2003"
                GetAYIndex = 22
            Case "2001-2002"
                GetAYIndex = 23
            Case "2000-2001"
                GetAYIndex = 24
            Case "1999-2000"
                GetAYIndex = 25
        End Select
    End Function

    Private Sub cboAssessmentYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        ' A SelectedIndex of -1 means nothing is selected. The load flag keeps challans from
        ' loading while the form is still filling its controls.
        If cboAssessmentYear.SelectedIndex <> -1 And blnFormLoadInprogress = False Then
            LoadAssesseeChallan()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves three combo boxes and only marks the form as changed.
    ''' </summary>
    Private Sub cboDrawnBank_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrawnBank.TextChanged, cboPymentbank.TextChanged, cboQurter.TextChanged
        blnUpdate = True
    End Sub

    Private Sub cboChallanList1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChallanList1.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor             'To Change the cursor in Hour Glass shape
            ' Exit Sub inside Try still runs Finally, so the cursor is reset even on this early
            ' exit.
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub
            ResetChallan()

            Dim strArr(5) As String
            ' Split replaces the array declared above. The entry needs at least four
            ' pipe-separated fields, or strArr(3) raises an exception that the Catch logs.
            strArr = Split(cboChallanList1.Text, "|")
            ' The fourth field must be numeric, or CLng throws and the challan is not loaded.
            intChallanId = CLng(strArr(3).ToString.Trim)
            ' Keeps the first four characters of the first field, so an entry starting "2023-2024
            ' | ..." sets strAY to "2023".
            strAY = Microsoft.VisualBasic.Left(strArr(0).ToString.Trim, 4)
            LoadChallan()

        Catch ex As Exception
            LogError(ex.Message, "cboChallanList1_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cboCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCode.SelectedIndexChanged
        blnUpdate = True
        'Add on 23.07.2012 For Extract Section from Combo Selection
        Dim strArr(5) As String
        strArr = Split(cboCode.Text, "|")
        ' The section code is the text before the first pipe, so "192 | Salary" gives "192". Text
        ' with no pipe is used whole.
        strSectionCode = strArr(0).ToString.Trim

    End Sub
    Private Sub txtFees_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFees.TextChanged
        blnUpdate = True
        ' Val reads the leading number of each box and gives 0 for blank or non-numeric text. With
        ' tax "1000", fees "200" and the other boxes blank, the total is "1200". Only changes to
        ' the fee box trigger this sum here.
        txtTotalPayment.Text = Val(txtTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEducationCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOthers.Text)
    End Sub

End Class
