Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing

Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the upper-cased name exactly, so case does not matter but surrounding spaces do. Any
    ''' name not listed, including an empty one, gets "99", the same as "OTHERS". Codes are strings
    ''' so the leading zero survives, for example "ASSAM" gives "05".
    ''' </summary>
    Public Function EncodeStateForEpayment2(ByVal strState As String) As String
        EncodeStateForEpayment2 = ""
        Dim strTmpState As String
        strTmpState = UCase(strState)
        Select Case strTmpState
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
            ' Both spellings map to "08", so either stored form encodes the same way.
            Case "CHHATTISGARH"
                EncodeStateForEpayment2 = "08"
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
    ''' Newest year is position 1 and each earlier year adds one, down to 25 for "1999-2000". For
    ''' example, "2020-2021" gives 4. Only the exact "YYYY-YYYY" form matches; anything else,
    ''' including "2020-21" or empty text, returns 0. Adding a newer year shifts every position
    ''' below it.
    ''' </summary>
    Public Function GetAYIndex(ByVal strChallanAY As String) As Long

        GetAYIndex = 0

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

    ''' <summary>
    ''' Enter (character 13) commits the typed quarter. Quarter 1 always picks the first item.
    ''' Quarters 2 to 4 are picked only when the list holds exactly that many items; otherwise the
    ''' panel closes with the selection unchanged.
    ''' </summary>
    Private Sub txtChangeQuarter_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChangeQuarter.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Trim(txtChangeQuarter.Text) <> "" Then
                Select Case txtChangeQuarter.Text
                    Case 1
                        cboQuarter.SelectedIndex = 0
                    Case 2
                        If cboQuarter.Items.Count = 2 Then cboQuarter.SelectedIndex = 1
                    Case 3
                        If cboQuarter.Items.Count = 3 Then cboQuarter.SelectedIndex = 2
                    Case 4
                        If cboQuarter.Items.Count = 4 Then cboQuarter.SelectedIndex = 3
                    Case Else
                        MsgBox("Not a valid Quarter.", MsgBoxStyle.Exclamation)
                        ' The panel is hidden on invalid input as well, so the user must reopen it
                        ' to retry.
                        pnlChangePeriod.Visible = False
                        Exit Sub
                End Select
                pnlChangePeriod.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Centres the month panel across TPFormMain.MaxWidth. For example, a width of 1000 and a panel
    ''' of 300 gives Left 350. It also aligns the panel with the period panel's top.
    ''' </summary>
    Private Sub btnChangeQuarter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeQuarter.Click
        pnlChangeMonth.Visible = True
        pnlChangeMonth.Left = (TPFormMain.MaxWidth - pnlChangeMonth.Width) / 2
        pnlChangeMonth.Top = pnlChangePeriod.Top
        txtChangeMonth.Text = ""
        txtChangeMonth.Focus()
        pnlChangeMonth.BringToFront()
    End Sub

    ''' <summary>
    ''' Enter commits. A month name is reduced to its first three letters and looked up. A result of
    ''' 0 means it was not recognised and leaves the panel open. Empty text also leaves it open.
    ''' </summary>
    Private Sub txtChangeMonth_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChangeMonth.KeyPress
        Try
            If Asc(e.KeyChar) <> 13 Then
                Exit Sub
            Else
                If Trim(txtChangeMonth.Text) <> "" Then
                    Dim strTmpMonth As Integer
                    If Not IsNumeric(txtChangeMonth.Text) Then
                        strTmpMonth = FindMonthNo(UCase(Microsoft.VisualBasic.Left(txtChangeMonth.Text, 3)))
                        If strTmpMonth = 0 Then
                            Exit Sub
                        Else
                            ' Writes the number back so the Select below compares a numeric value
                            ' rather than a name.
                            txtChangeMonth.Text = strTmpMonth
                        End If
                    End If

                    ' Maps a month to its position within its quarter: ((m - 1) Mod 3) + 1. For
                    ' example, month 8 gives index 2. Index 0 is never chosen here.
                    Select Case txtChangeMonth.Text
                        Case 1
                            cboMonth.SelectedIndex = 1
                        Case 2
                            cboMonth.SelectedIndex = 2
                        Case 3
                            cboMonth.SelectedIndex = 3
                        Case 4
                            cboMonth.SelectedIndex = 1
                        Case 5
                            cboMonth.SelectedIndex = 2
                        Case 6
                            cboMonth.SelectedIndex = 3
                        Case 7
                            cboMonth.SelectedIndex = 1
                        Case 8
                            cboMonth.SelectedIndex = 2
                        Case 9
                            cboMonth.SelectedIndex = 3
                        Case 10
                            cboMonth.SelectedIndex = 1
                        Case 11
                            cboMonth.SelectedIndex = 2
                        Case 12
                            cboMonth.SelectedIndex = 3
                        Case Else
                            MsgBox("Not a valid month.", MsgBoxStyle.Exclamation)
                    End Select
                    ' Runs after the invalid-month message too, so the panel closes either way.
                    pnlChangeMonth.Visible = False
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "txtChangeMonth_KeyPress", True)
        End Try

    End Sub

    ''' <summary>
    ''' Licence is checked before rights. Read-only users pass only if they are also admins.
    ''' </summary>
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Sample Software Solutions Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        mnuPrepareChallanForAll_Click(sender, e)
    End Sub

    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Try
            ' Set before the early exits; the Finally block restores it on every path, including
            ' Exit Sub.
            Me.Cursor = Cursors.WaitCursor
            If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
                MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Sample Software Solutions Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
            End If
            If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
                MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim strTenQuarter As String
            Dim str27AFile As String

            If cboQuarter.SelectedIndex = -1 Then
                MsgBox("Select the Quarter for which you want to generate 27A.", MsgBoxStyle.Information)
                cboQuarter.Focus()
                Exit Sub
            End If
            'show the file *.pdf
            strTenQuarter = cboQuarter.Text
            ' Expected name is 27A_<TAN>_24Q_<quarter>_<first 4 + last 2 of the year>.pdf. For
            ' example, year "2023-2024" gives "202324". The year comes from frmOrganisationIndex,
            ' not this form. str27APath is joined directly, so it must end with a separator.
            str27AFile = "27A_" & frmOrganisationIndex.txtTAN.Text & "_" & "24Q" & "_" & strTenQuarter & "_" & Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & Microsoft.VisualBasic.Right(frmOrganisationIndex.cboFinancialYear.Text, 2) & ".pdf"
            ' With the Directory attribute, Dir matches files as well as folders. Non-empty text
            ' means the path exists.
            If Dir(TPFormMain.str27APath & str27AFile, FileAttribute.Directory) <> "" Then
                ' Collapses doubled separators produced by the join. The quotes keep paths with
                ' spaces intact for Explorer, which opens the PDF with its default handler.
                Shell("C:\Windows\Explorer.exe """ & Replace(TPFormMain.str27APath & str27AFile, "\\", "\") & """", AppWinStyle.MaximizedFocus)
            Else
                MsgBox("Form 27A PDF file not present at " & TPFormMain.str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "Generate27A", True)
        Finally
            ' Clears shared SQL state and closes any open reader, whether or not this method used
            ' them.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            If TPFormMain.sqlReaderTPForms IsNot Nothing Then TPFormMain.sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Sample Software Solutions Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Reached only after both checks pass; a blocked user leaves the flag as it was.
        TPFormMain.blnGenerateCertificate = False
    End Sub

    Private Sub mnuGenerateCertiicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenerateCertiicates.Click
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Sample Software Solutions Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This handler checks only the licence; the rights check is done inside btnF11_Click.
        TPFormMain.blnGenerateCertificate = True
        Call btnF11_Click(sender, e)
    End Sub


End Class
