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
        ' Starts empty, but every branch below, Case Else included, assigns a two-digit code, so
        ' callers never get an empty string back from this function.
        EncodeStateForEpayment2 = ""
        Dim strTmpState As String
        ' Only letter case is folded. No Trim is applied, so " ASSAM" or "ASSAM " falls through to
        ' Case Else and returns "99". A Nothing argument becomes an empty string in UCase and also
        ' lands on "99".
        strTmpState = UCase(strState)
        Select Case strTmpState
            ' Codes do not follow the alphabetical order of the names. For example, DAMAN AND DIU
            ' gives "11" while DELHI gives "10", so each code must be read from its own case and
            ' not inferred from its position in the list.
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
            ' Matching is on the exact spelling written here. Any other spelling of this name
            ' returns "99".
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
            ' Written without a space, so "TAMIL NADU" does not match this case and is encoded as
            ' "99".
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
            ' OTHERS and Case Else give the same code, so the result alone cannot tell an explicit
            ' OTHERS entry from an unrecognised name.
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

        ' Zero is the not-found result. Every listed year yields 1 to 25, so callers can test for
        ' 0 to detect an unknown year.
        GetAYIndex = 0

        ' Compared as exact text with no trimming, so "2020-2021 " with a trailing space returns
        ' 0. The result is typed Long although it never exceeds 25.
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
    ''' Quarters 2 to 4 are picked only when the list holds at least that many items; otherwise the
    ''' panel closes with the selection unchanged.
    ''' </summary>
    Private Sub txtChangeQuarter_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChangeQuarter.KeyPress
        ' Keys other than Enter are ignored by this handler. Nothing here sets e.Handled, so every
        ' key, Enter included, still reaches the text box.
        If Asc(e.KeyChar) = 13 Then
            ' Blank or space-only input does nothing on Enter, and the panel stays open.
            If Trim(txtChangeQuarter.Text) <> "" Then
                ' Val reads only leading digits, so "2nd" gives 2 and selects the second quarter,
                ' while "Q2" gives 0 and reaches Case Else. Input such as "2.5" gives 2.5, which
                ' matches no numbered case.
                Select Case Val(txtChangeQuarter.Text)
                    Case 1
                        ' Changing SelectedIndex raises cboQuarter_SelectedIndexChanged, which
                        ' reloads the month list, the challans and the acknowledgement number. It
                        ' is raised only when the index actually differs from the current one.
                        cboQuarter.SelectedIndex = 0
                    Case 2
                        If cboQuarter.Items.Count >= 2 Then cboQuarter.SelectedIndex = 1
                    Case 3
                        If cboQuarter.Items.Count >= 3 Then cboQuarter.SelectedIndex = 2
                    Case 4
                        If cboQuarter.Items.Count >= 4 Then cboQuarter.SelectedIndex = 3
                    Case Else
                        MsgBox("Not a valid Quarter.", MsgBoxStyle.Exclamation)
                        ' The panel is hidden on invalid input as well, so the user must reopen it
                        ' to retry.
                        pnlChangePeriod.Visible = False
                        Exit Sub
                End Select
                ' Reached for every number from 1 to 4, including when the list was too short and
                ' no selection was made.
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
        ' The difference is divided with "/", giving a Double that is rounded when stored in Left.
        ' For example, 1001 - 300 = 701 gives 350.5, which rounds to the even integer 350.
        pnlChangeMonth.Left = (TPFormMain.MaxWidth - pnlChangeMonth.Width) / 2
        pnlChangeMonth.Top = pnlChangePeriod.Top
        ' Clearing the box means pressing Enter at once cannot resubmit a previous entry.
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
            ' Any key other than Enter returns here without changing the text.
            If Asc(e.KeyChar) <> 13 Then
                Exit Sub
            Else
                If Trim(txtChangeMonth.Text) <> "" Then
                    Dim strTmpMonth As Integer
                    ' Numeric text such as "8" skips the name lookup and goes straight to the
                    ' Select below.
                    If Not IsNumeric(txtChangeMonth.Text) Then
                        ' Only the first three letters are used, so "August", "aug" and "Augxyz"
                        ' all become "AUG" before FindMonthNo is called.
                        strTmpMonth = FindMonthNo(UCase(Microsoft.VisualBasic.Left(txtChangeMonth.Text, 3)))
                        If strTmpMonth = 0 Then
                            ' The text is left unchanged and no message is shown, so the user can
                            ' correct an unrecognised name in the open panel.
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
                        ' cboMonth holds ALL at index 0 and the quarter's three months at 1 to 3,
                        ' as filled by cboQuarter_SelectedIndexChanged. That is why each month
                        ' maps to 1, 2 or 3. The month is not checked against the selected
                        ' quarter, so typing 8 while the first quarter is shown selects index 2,
                        ' which is MAY.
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
            ' The error is logged rather than rethrown, so a failure inside the key handler does
            ' not escape it.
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
        ' Runs the prepare-for-all path, which repeats the read-only check and then sets
        ' blnPrepareChallanForAll around its call to PrepareChallan.
        mnuPrepareChallanForAll_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens an existing 27A PDF for the chosen quarter with Explorer. This handler does not create
    ''' the file, which must already be under TPFormMain.str27APath.
    ''' </summary>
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

            ' Checked before the name is built, because the quarter text forms part of the file
            ' name.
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
                ' The same message covers a missing folder and a missing file, since one Dir call
                ' tests the joined path.
                MsgBox("Form 27A PDF file not present at " & TPFormMain.str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Logged under the label "Generate27A" rather than the handler's own name, so that
            ' label is the one to search for in the log.
            Errors.LogError(ex.Message, "Generate27A", True)
        Finally
            ' Clears shared SQL state and closes any open reader, whether or not this method used
            ' them.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            ' Only Close is called; the reader reference itself is left set, unlike StrSql and
            ' sqlCmdTPForms.
            If TPFormMain.sqlReaderTPForms IsNot Nothing Then TPFormMain.sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
        ' The expired-demo check comes first, so an expired demo shows the licence message even to
        ' a read-only user.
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
        ' Passes the menu's sender and arguments straight through, so btnF11_Click cannot tell
        ' which control started it.
        Call btnF11_Click(sender, e)
    End Sub

#Region "Event handlers of the form, filters, function keys, challan menu and grids"
    ''' <summary>Set when a challan row is edited; the challans are saved when the grid is left.</summary>
    Private blnChallanChanged As Boolean

    ''' <summary>
    ''' The order matters: the financial year and strAssYear are set first, then the branches, then
    ''' the employees, and only then the quarter. The quarter's change event loads challans and
    ''' transactions using all of those values.
    ''' </summary>
    Private Sub frmPrepareChallan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' While True, this suppresses the selection handlers of the year, quarter, branch,
            ' employee and challan lists as they are filled, so no load runs against half-set
            ' filters.
            blnFormLoaded = True
            ' Space(1) joins the three name parts, and Trim removes only the outer spaces. A
            ' missing middle name therefore leaves two spaces between the first and last names.
            strDeductorName = Trim(frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
            FormSettings()
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' Copies the organisation form's index, which assumes both lists were built from the
            ' same FinancialYearRange and so share the same order.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' For example, "2023-2024" gives Val("2023") + 1 = 2024, stored as the text "2024".
            strAssYear = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) + 1).ToString

            ' Index 0 of the branch list is ALL, which the loads read as no filter.
            blnBranchLoading = True
            cboBranch.Items.Clear()
            cboBranch.Items.Add("ALL")
            ' Branches are limited to the current deductor. Null and blank names are excluded, so
            ' ALL is the only entry that means no filter.
            StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' Uses the shared sqlCmdTPForms and sqlReaderTPForms on cnTpForms. The reader is
            ' closed right after the loop, and again in Finally if an error left it open.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Do While sqlReaderTPForms.Read
                cboBranch.Items.Add(sqlReaderTPForms(0).ToString)
            Loop
            sqlReaderTPForms.Close()
            ' This raises cboBranch_SelectedIndexChanged, but blnBranchLoading and blnFormLoaded
            ' are both set, so that handler exits at once.
            cboBranch.SelectedIndex = 0
            blnBranchLoading = False
            LoadEmployeeList()
            cboEmployeeList1.SelectedIndex = 0
            cboChallanStaus.SelectedIndex = 0
            ' Cleared before the quarter is chosen, so that cboQuarter_SelectedIndexChanged does
            ' its loading work.
            blnFormLoaded = False
            ' The quarter of today's date within the year, Q1 from April.
            cboQuarter.SelectedIndex = -1
            ' For example, July gives (7 + 8) Mod 12 = 3, and 3 \ 3 = 1, the second quarter.
            ' February gives 10 \ 3 = 3, the fourth quarter. April gives 0.
            cboQuarter.SelectedIndex = ((Date.Today.Month + 8) Mod 12) \ 3
        Catch ex As Exception
            LogError(ex.Message, "frmPrepareChallan_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
            ' Both flags are reset again, so an exception partway through the load cannot leave
            ' the handlers suppressed for good.
            blnFormLoaded = False
            blnBranchLoading = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The function keys run the jobs of the buttons and menu items that show them.</summary>
    Private Sub frmPrepareChallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The function keys call the same handlers as the buttons, so every licence and rights
        ' check applies to keyboard use as well.
        Select Case e.KeyCode
            Case Keys.F2 : btnF2_Click(sender, e)
            Case Keys.F5 : butSaveTransaction_Click(sender, e)
            Case Keys.F6 : btnF6_Click(sender, e)
            Case Keys.F8 : btnF8_Click(sender, e)
            Case Keys.F9 : btnF9_Click(sender, e)
            Case Keys.F10 : btnF10_Click(sender, e)
            Case Keys.F11 : btnF11_Click(sender, e)
            ' Escape only hides the panels; nothing typed in them is committed.
            Case Keys.Escape
                pnlChangePeriod.Visible = False
                pnlChangeMonth.Visible = False
                grpAdjustChallan.Visible = False
        End Select
    End Sub

    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        ' Skips the state where nothing is selected.
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        ' Same derivation as in the load: the year start plus one becomes strAssYear.
        strAssYear = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) + 1).ToString
        ' During the load, the quarter handler runs later anyway, so it is skipped here. After the
        ' load, a year change reloads the quarter on screen for the new year.
        If blnFormLoaded = False And cboQuarter.SelectedIndex <> -1 Then cboQuarter_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The month list becomes the quarter's three months (ALL first); the quarter's challans, its
    ''' acknowledgement number and its transactions are loaded.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        ' Also prevents re-entry. This handler sets blnFormLoaded itself, so a selection change
        ' raised while it is loading returns at once.
        If cboQuarter.SelectedIndex = -1 Or blnFormLoaded = True Then Exit Sub
        Dim strMonths()() As String = {New String() {"APR", "MAY", "JUN"}, New String() {"JUL", "AUG", "SEP"}, New String() {"OCT", "NOV", "DEC"}, New String() {"JAN", "FEB", "MAR"}}
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoaded = True
            cboMonth.Items.Clear()
            cboMonth.Items.Add("ALL")
            ' SelectedIndex must be 0 to 3 for this lookup. For example, index 2 adds OCT, NOV and
            ' DEC after ALL.
            cboMonth.Items.AddRange(strMonths(cboQuarter.SelectedIndex))
            LoadChallan(strAssYear)
            txtAckNo.Text = ""
            ' Reads the acknowledgement number saved for Form24Q, matched on this deductor, the
            ' quarter text and the year start.
            StrSql = "Select * From [TDS Computation Acknowledgment Nos] Where DeductorAssesseeNo=@DeductorAssesseeNo And Quarter=@Quarter And FY=@FY And FormSRNO='Form24Q'"
            Dim adAck As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adAck.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adAck.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            ' For example, "2023-2024" is passed as "2023".
            adAck.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            Dim dtAck As New DataTable
            adAck.Fill(dtAck)
            ' Only the first row is read. With no row, or a null AckNo, the box stays empty.
            If dtAck.Rows.Count > 0 AndAlso Not IsDBNull(dtAck.Rows(0)("AckNo")) Then txtAckNo.Text = dtAck.Rows(0)("AckNo").ToString
            ' Tag keeps the loaded value, so txtAckNo_LostFocus saves only when the user has
            ' changed it.
            txtAckNo.Tag = txtAckNo.Text
        Catch ex As Exception
            LogError(ex.Message, "cboQuarter_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            blnFormLoaded = False
            Me.Cursor = Cursors.Default
        End Try
        ' This sits outside the Try, so it runs after an error too. It also runs after
        ' blnFormLoaded has been cleared, so the change is not masked by the loading flag.
        cboMonth.SelectedIndex = 0
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' blnBranchLoading stops this handler while the load is filling the list.
        If cboBranch.SelectedIndex = -1 Or blnBranchLoading Or blnFormLoaded Then Exit Sub
        LoadEmployeeList()
        ' The flag is set around the employee reset so that cboEmployeeList1_SelectedIndexChanged
        ' does not load as well. The single load at the end then runs with both the new branch and
        ' the reset employee.
        blnFormLoaded = True
        cboEmployeeList1.SelectedIndex = 0
        blnFormLoaded = False
        LoadChallan(strAssYear)
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    Private Sub cboEmployeeList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeList1.SelectedIndexChanged
        If cboEmployeeList1.SelectedIndex = -1 Or blnFormLoaded = True Then Exit Sub
        ' Reloads the transaction grid for the current filters; the check above makes this a no-op
        ' during loading.
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    Private Sub cboChallanList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList1.SelectedIndexChanged
        If cboChallanList1.SelectedIndex = -1 Or blnFormLoaded = True Then Exit Sub
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    Private Sub chkFillFromMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFillFromMonth.CheckedChanged
        ' Rereads the transactions when the option is toggled, but only after the load has
        ' finished and a quarter exists.
        If blnFormLoaded = False And cboQuarter.SelectedIndex <> -1 Then LoadEmpTDSDetailsFromSaveddata()
    End Sub

    ''' <summary>F2: asks for the quarter to move to.</summary>
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        pnlChangePeriod.Visible = True
        ' Centred the same way as btnChangeQuarter_Click, but Top is left where the designer
        ' placed it.
        pnlChangePeriod.Left = (TPFormMain.MaxWidth - pnlChangePeriod.Width) / 2
        txtChangeQuarter.Text = ""
        pnlChangePeriod.BringToFront()
        txtChangeQuarter.Focus()
    End Sub

    ''' <summary>F5: brings the TDS of the quarter over from the monthly salary details.</summary>
    Private Sub butSaveTransaction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveTransaction.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Returns without a message, because there is no quarter to bring data over for.
        If cboQuarter.SelectedIndex = -1 Then Exit Sub
        SaveTransactionFromPaymentDetails()
        LoadEmpTDSDetailsFromSaveddata()
        ' Cleared after the reload, so the flag agrees with a grid that now matches the saved
        ' rows.
        blnTDSChanged = False
    End Sub

    Private Sub mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateFromMonthlySalaryDetailsToolStripMenuItem.Click
        butSaveTransaction_Click(sender, e)
    End Sub

    ''' <summary>F6: saves the challans on screen.</summary>
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        SaveChallanPrepared()
        ' Cleared so that sprEChallan_LostFocus does not save the same challans a second time.
        blnChallanChanged = False
        LoadChallan(strAssYear)
    End Sub

    Private Sub mnusaveChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusaveChallan.Click
        btnF6_Click(sender, e)
    End Sub

    ''' <summary>F9: writes the quarter's return file and runs the validation utility on it.</summary>
    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
        If TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Sample Software Solutions Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If cboQuarter.SelectedIndex = -1 Then
            MsgBox("Select the Quarter for which you want to generate FVU File.", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        ' strAssYear here is the later year, for example "2024" for 2023-2024.
        PrepareFVUFileFromComputation(cboQuarter.Text, strAssYear)
    End Sub

    Private Sub mnuGenerateFVU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenerateFVU.Click
        btnF9_Click(sender, e)
    End Sub

    Private Sub btnGenerate24Q_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate24Q.Click
        ' The button, the F9 key and the menu item all go through btnF9_Click, so they share its
        ' licence, rights and quarter checks.
        btnF9_Click(sender, e)
    End Sub

    Private Sub mnuPrint27A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint27A.Click
        btnF10_Click(sender, e)
    End Sub

    Private Sub mnuPrepareChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrepareChallan.Click
        ' Read-only users are turned away silently here, with no message, unlike the function-key
        ' buttons.
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        ' Cleared so that a previous for-all run cannot carry over into this call.
        blnPrepareChallanForAll = False
        PrepareChallan()
    End Sub

    Private Sub mnuPrepareChallanForAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrepareChallanForAll.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        blnPrepareChallanForAll = True
        PrepareChallan()
        ' Reset straight after the call, so later readers of the flag see False by default.
        blnPrepareChallanForAll = False
    End Sub

    Private Sub mnuPrintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTable.Click
        ' Prints the challan grid when it is the active control, otherwise the transaction grid.
        ' Both get the quarter and year in the title and the print time in the footer.
        Dim strHeader As String = "/fz""11""/c/fb1TDS Transactions of " & cboQuarter.Text & " F.Y. " & cboFinancialYear.Text & "/n/fz""11""/n/c/fb1" & strDeductorName
        If Me.ActiveControl Is sprEChallan Then
            PrintSpreadSheet(sprEChallan, "/fz""11""/c/fb1Challans of " & cboQuarter.Text & " F.Y. " & cboFinancialYear.Text & "/n/fz""11""/n/c/fb1" & strDeductorName, "Generated On:" & CStr(DateTime.Now))
        Else
            PrintSpreadSheet(sprChallanDetails, strHeader, "Generated On:" & CStr(DateTime.Now))
        End If
    End Sub

    Private Sub mnuOpenCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCalculator.Click
        Try
            ' The path is fixed. If calc.exe is not there, Shell throws and the error is only
            ' logged.
            Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            LogError(ex.Message, "mnuOpenCalculator_Click", True)
        End Try
    End Sub

    ''' <summary>Puts each transaction's PAN to the PAN now in the employee master.</summary>
    Private Sub mnuUpdatePan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdatePan.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        If cboQuarter.SelectedIndex = -1 Then Exit Sub
        Try
            ' Only non-empty master PANs are copied, so a blank PAN in the master never wipes a
            ' PAN already on a transaction. Rows are matched on EmployeeID within this deductor,
            ' year start and quarter.
            StrSql = "Update T Set T.EmployeePan=E.PAN From [Employee Quarterly TDS Details] T Inner Join [EmployeeInfo] E On T.EmployeeID=E.EmployeeID" & _
                     " Where T.DeductorAssesseeNo=@DeductorAssesseeNo And E.DeductorId=@DeductorId And T.FinancialYear=@FY And T.Quarter=@Quarter And E.PAN Is Not Null And E.PAN <> ''"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "mnuUpdatePan_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' Outside the Try, so the grid reloads even when the update failed.
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    ''' <summary>Deletes transactions by their TransactionID (column 15), then lists the quarter again.</summary>
    Private Sub DeleteTransactions(ByVal lstTransactions As List(Of Long))
        ' An empty list returns before the reload, leaving the grid untouched.
        If lstTransactions.Count = 0 Then Exit Sub
        Try
            StrSql = "Delete From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And TransactionID=@TransactionID"
            ' One command runs per ID. On an error the loop stops: rows deleted before it stay
            ' deleted and the remaining IDs are kept.
            For Each lngTransaction As Long In lstTransactions
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@TransactionID", lngTransaction)
                sqlCmdTPForms.ExecuteNonQuery()
            Next
        Catch ex As Exception
            LogError(ex.Message, "DeleteTransactions", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' Outside the Try, so the grid shows what is actually left after a partial failure.
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    ''' <summary>Deletes the selected transactions that are not on a challan.</summary>
    Private Sub mnuDeleteEmpRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteEmpRow.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        Dim lstTransactions As New List(Of Long)
        ' Rows are bounded by NonEmptyRowCount, so blank rows at the bottom are never checked.
        For intSelRow As Integer = 0 To sprChallanDetails_Sheet1.NonEmptyRowCount - 1
            ' A row qualifies when its column 0 cell is selected, column 1 reads 0 (not on a
            ' challan) and column 15 holds a positive ID. For example, three selected rows where
            ' one has 12 in column 1 give two IDs, and the prompt says 2.
            If sprChallanDetails_Sheet1.IsSelected(intSelRow, 0) And Val(sprChallanDetails_Sheet1.Cells(intSelRow, 1).Text) = 0 And Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text) > 0 Then
                lstTransactions.Add(CLng(Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text)))
            End If
        Next
        If lstTransactions.Count = 0 Then Exit Sub
        ' Only an explicit No cancels; Yes goes on to delete.
        If MsgBox("Do you want to delete the selected " & lstTransactions.Count.ToString & " row(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        DeleteTransactions(lstTransactions)
    End Sub

    ''' <summary>Deletes every transaction of the quarter on screen that is not on a challan.</summary>
    Private Sub DeleteAllRowsOfSelectedQuarterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllRowsOfSelectedQuarterToolStripMenuItem.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        ' The extra dialog runs only when TPFormMain.DeleteSecurity is on. Its outcome is read
        ' afterwards from TPFormMain.ExitWithoutDeletion.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then Exit Sub
        End If
        Dim lstTransactions As New List(Of Long)
        For intSelRow As Integer = 0 To sprChallanDetails_Sheet1.NonEmptyRowCount - 1
            ' Same filter as mnuDeleteEmpRow_Click without the selection test, so every free row
            ' in the grid is taken, whatever is selected.
            If Val(sprChallanDetails_Sheet1.Cells(intSelRow, 1).Text) = 0 And Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text) > 0 Then
                lstTransactions.Add(CLng(Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text)))
            End If
        Next
        If lstTransactions.Count = 0 Then Exit Sub
        If MsgBox("Do you want to delete all " & lstTransactions.Count.ToString & " row(s) of " & cboQuarter.Text & " that are not on a challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Exit Sub
        DeleteTransactions(lstTransactions)
    End Sub

    ''' <summary>Deletes the selected challan and frees its transactions for another challan.</summary>
    Private Sub mnuDeleteChalla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteChalla.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        Dim intChallanRow As Integer = sprEChallan_Sheet1.ActiveRowIndex
        ' ActiveRowIndex can point past the last filled row. Such rows are ignored, and so is a
        ' row whose column 0 holds no ID.
        If intChallanRow = -1 Or intChallanRow >= sprEChallan_Sheet1.NonEmptyRowCount Then Exit Sub
        Dim lngChallanID As Long = Val(sprEChallan_Sheet1.Cells(intChallanRow, 0).Text)
        If lngChallanID = 0 Then Exit Sub
        If MsgBox("Do you want to delete the selected challan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            ' Two statements run in one batch. The challan is removed for this assessee and AY,
            ' and its transactions for this financial year are unlinked with ChallanFlag set back
            ' to 0, so they pass the column 1 = 0 filters again.
            StrSql = "Delete From Challan Where AssesseeNo=@AssesseeNo And ChallanID=@ChallanID And AY=@AY" & vbCrLf & _
                     "Update [Employee Quarterly TDS Details] Set ChallanID=Null,ChallanFlag=0 Where DeductorAssesseeNo=@AssesseeNo And ChallanID=@ChallanID And FinancialYear=@FY"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", lngChallanID)
            ' For example, strAssYear "2024" gives AY "2024" while FY below is "2023": the challan
            ' is keyed by the later year and its transactions by the earlier one.
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAssYear, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteChalla_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' Both grids are reloaded, because the challan list and the transactions' challan links
        ' have both changed.
        LoadChallan(strAssYear)
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    ''' <summary>Offers the quarter's challans to put the selected free transactions on.</summary>
    Private Sub mnuAdjustChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdjustChallan.Click
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        cboAdjustChallanAmount1.Items.Clear()
        ' The loop starts at 1, so the first entry of cboChallanList1 is never offered for
        ' adjustment.
        For intItem As Integer = 1 To cboChallanList1.Items.Count - 1
            cboAdjustChallanAmount1.Items.Add(cboChallanList1.Items(intItem))
        Next
        ' When that first entry is the only one, the list stays empty and the message is shown
        ' instead of the panel.
        If cboAdjustChallanAmount1.Items.Count = 0 Then
            MsgBox("No Challan is prepared for the Quarter.", MsgBoxStyle.Information)
            Exit Sub
        End If
        cboAdjustChallanAmount1.SelectedIndex = 0
        grpAdjustChallan.Visible = True
        grpAdjustChallan.BringToFront()
    End Sub

    Private Sub btnAdjustChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustChallan.Click
        If cboAdjustChallanAmount1.SelectedIndex = -1 Then Exit Sub
        ' The challan items read "ChallanID | date | total".
        Dim lngChallanID As Long = Val(Split(cboAdjustChallanAmount1.Text, "|")(0))
        ' For example, "57 | date | total" gives Val("57 ") = 57. Text with no number before the
        ' bar gives 0, and nothing is updated.
        If lngChallanID = 0 Then Exit Sub
        Try
            StrSql = "Update [Employee Quarterly TDS Details] Set ChallanID=@ChallanID,ChallanFlag=1 Where DeductorAssesseeNo=@DeductorAssesseeNo And TransactionID=@TransactionID"
            For intSelRow As Integer = 0 To sprChallanDetails_Sheet1.NonEmptyRowCount - 1
                ' Uses the same free-row test as the deletions, so rows already on a challan are
                ' never moved to another one.
                If sprChallanDetails_Sheet1.IsSelected(intSelRow, 0) And Val(sprChallanDetails_Sheet1.Cells(intSelRow, 1).Text) = 0 And Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text) > 0 Then
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", lngChallanID)
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    sqlCmdTPForms.Parameters.AddWithValue("@TransactionID", CLng(Val(sprChallanDetails_Sheet1.Cells(intSelRow, 15).Text)))
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "btnAdjustChallan_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' The panel is hidden and the grid reloaded even when an update failed.
        grpAdjustChallan.Visible = False
        LoadEmpTDSDetailsFromSaveddata()
    End Sub

    Private Sub btnAdjustChallanCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustChallanCancel.Click
        grpAdjustChallan.Visible = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub sprChallanDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallanDetails.EditChange
        ' Marks the transaction grid as edited. butSaveTransaction_Click clears the flag after
        ' bringing the data over.
        blnTDSChanged = True
    End Sub

    Private Sub sprChallanDetails_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallanDetails.ComboCloseUp
        blnTDSChanged = True
    End Sub

    Private Sub sprEChallan_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEChallan.EditChange
        ' Any typed edit marks the challans for saving when the grid loses focus.
        blnChallanChanged = True
    End Sub

    Private Sub sprEChallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEChallan.KeyDown
        Dim intKeyRow As Integer = sprEChallan_Sheet1.ActiveRowIndex
        Dim intKeyCol As Integer = sprEChallan_Sheet1.ActiveColumnIndex
        ' The modifier must be exactly Control, so Ctrl+Shift+F does not start a search.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprEChallan, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intKeyRow <> -1 And intKeyCol > 0 Then
            If sprEChallan_Sheet1.Cells(intKeyRow, intKeyCol).Locked = False Then
                sprEChallan_Sheet1.Cells(intKeyRow, intKeyCol).ResetText()
                ' Marks the change so the cleared value is saved by sprEChallan_LostFocus.
                blnChallanChanged = True
            End If
        End If
    End Sub

    ''' <summary>Bank details typed on the challans are saved when the grid is left.</summary>
    Private Sub sprEChallan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprEChallan.LostFocus
        If blnChallanChanged = False Then Exit Sub
        ' For a blocked user the flag stays True and nothing is saved.
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        SaveChallanPrepared()
        blnChallanChanged = False
    End Sub

    Private Sub txtAckNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckNo.LostFocus
        ' The & "" turns a Nothing Tag into an empty string, so an empty box with no loaded number
        ' counts as unchanged.
        If Trim(txtAckNo.Text) = CStr(txtAckNo.Tag & "") Then Exit Sub
        If TPFormMain.blnReadOnly = True And Not TPFormMain.blnAdminLevel Then Exit Sub
        SaveAckNOForQuarter(cboQuarter.Text)
        ' Stores the trimmed text, so leaving the box again without an edit does not save a second
        ' time.
        txtAckNo.Tag = Trim(txtAckNo.Text)
    End Sub

    Private Sub btnAdjustChallan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdjustChallan.MouseHover
        ' Hover and leave effects apply only when the colour theme is on. The routines that draw
        ' them are on frmAttaindenceRegForm.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAdjustChallan)
        End If
    End Sub

    Private Sub btnAdjustChallan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdjustChallan.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAdjustChallan)
        End If
    End Sub

    Private Sub btnAdjustChallanCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdjustChallanCancel.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAdjustChallanCancel)
        End If
    End Sub

    Private Sub btnAdjustChallanCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdjustChallanCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAdjustChallanCancel)
        End If
    End Sub


    ''' <summary>
    ''' Opens the government's tax payment page inside frmWebBrowser for the selected challan, as
    ''' the challan 281 form's e-payment does; the payment itself is made on that page.
    ''' </summary>
    Private Sub mnuEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEPayment.Click
        Dim intChallanRow As Integer = sprEChallan_Sheet1.ActiveRowIndex
        ' The row check only decides whether the page opens; no value from the row is passed on
        ' from here.
        If intChallanRow = -1 Or intChallanRow >= sprEChallan_Sheet1.NonEmptyRowCount Then Exit Sub
        Try
            ' Shows the shared browser form and brings it forward before navigating, so the page
            ' appears above this form.
            frmWebBrowser.Show()
            frmWebBrowser.BringToFront()
            frmWebBrowser.WebBrowser1.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/e-pay-tax-prelogin/user-details")
        Catch ex As Exception
            LogError(ex.Message, "mnuEPayment_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' The challan file (.csi) that the statement's validation asks for is downloaded from the
    ''' income tax portal, which opens inside frmWebBrowser as it does for the e-payment.
    ''' </summary>
    Private Sub lnkDownLoadChallanFile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDownLoadChallanFile.LinkClicked
        Try
            ' Unlike mnuEPayment_Click, no challan row needs to be selected to open this page.
            frmWebBrowser.Show()
            frmWebBrowser.BringToFront()
            frmWebBrowser.WebBrowser1.Navigate("https://eportal.incometax.gov.in/iec/foservices/")
        Catch ex As Exception
            LogError(ex.Message, "lnkDownLoadChallanFile_LinkClicked", True)
        End Try
    End Sub
#End Region
End Class
