Imports System.Data.SqlClient

''' <summary>
''' Holidays of a financial year ([HoliDayMaster]: name and date per FY) and, for a holiday
''' pattern, which of them apply and which are optional ([HoliDayPattern]). Shift rules pick a
''' pattern, and the attendance calculation marks the applicable holidays of that pattern. A
''' blank pattern is the plain holiday list.
''' </summary>
Public Class frmHolidayList

    Dim blnFormLoadInProgress As Boolean
    Dim blnHolidayChanged As Boolean

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Builds the year and pattern lists, selects the same year as the organisation index and then
    ''' shows that year's holidays through ShowSelection.
    ''' </summary>
    Private Sub frmHolidayList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            lblHeading.Text = "Holiday List - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            LoadPatternCombo()
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' A read-only user sees the list but cannot change it.
            If blnReadOnly = True And blnAdminLevel = False Then
                btnSave.Enabled = False
                btnDelete.Enabled = False
                sprHolidayList_Sheet1.Protect = True
                ' With the sheet protected and every column from 0 to the last locked, the grid
                ' itself refuses edits, on top of the disabled buttons.
                sprHolidayList_Sheet1.Columns(0, sprHolidayList_Sheet1.ColumnCount - 1).Locked = True
            End If
            ' The flag must be cleared before ShowSelection, because LoadHolidays exits at once
            ' while it is set.
            blnFormLoadInProgress = False
            ShowSelection()
        Catch ex As Exception
            LogError(ex.Message, "frmHolidayList - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The financial year key of [HoliDayMaster] is the first four characters of the year shown,
    ''' as the attendance calculation reads it.
    ''' </summary>
    Private Function FYKey() As String
        ' For example, a year shown as 2023-24 gives the key 2023, which ValidateHolidays also
        ' reads as the calendar year in which the financial year starts.
        Return Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
    End Function

    ''' <summary>
    ''' Rebuilds the list of named patterns of the organisation while keeping whatever pattern the
    ''' box shows, so it can run after a save without changing the selection.
    ''' </summary>
    Private Sub LoadPatternCombo()
        Dim strPattern As String = cboHoliDayPattern.Text
        cboHoliDayPattern.Items.Clear()
        CheckDatabaseConnection()
        ' SQL Server ignores trailing spaces when it compares strings, so HPattern <> ' ' also
        ' leaves out empty strings; the blank pattern is not listed because an empty box already
        ' stands for it.
        StrSql = "Select Distinct HPattern From [HoliDayPattern] Where DeductorAssesseeNo=@DeductorAssesseeNo And HPattern Is Not Null And HPattern <> ' ' Order By HPattern"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        Do While sqlReaderTPForms.Read
            cboHoliDayPattern.Items.Add(sqlReaderTPForms.Item("HPattern"))
        Loop
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        StrSql = Nothing
        ' Clearing the items can lose the box's text. Putting it back keeps the pattern on show,
        ' including a new name that was typed but not yet saved.
        cboHoliDayPattern.Text = strPattern
    End Sub

    ''' <summary>
    ''' Fills the sheet with the year's holidays, ticked as the chosen pattern has them.
    ''' </summary>
    Private Sub LoadHolidays()
        Dim adHoliday As SqlDataAdapter
        Dim dsHoliday As New DataSet
        Dim intRow As Integer
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' The LEFT JOIN keeps every holiday of the year even when the pattern has no row for
            ' it; HApplicable and OptionalHoliDay then come back as NULL. IsNull(HPattern,'') lets
            ' the blank pattern match rows stored with NULL as well as with an empty string.
            StrSql = "Select A.HName,A.HDate,B.HApplicable,B.OptionalHoliDay From [HoliDayMaster] A LEFT JOIN " & _
                     " (Select HDay,HApplicable,OptionalHoliDay From [HoliDayPattern] Where DeductorAssesseeNo=@DeductorAssesseeNo And IsNull(HPattern,'')=@HPattern) B" & _
                     " On A.HName=B.HDay Where A.DeductorAssesseeNo=@DeductorAssesseeNo And A.FY=@FY Order By A.HDate"
            adHoliday = New SqlDataAdapter(StrSql, cnTpForms)
            adHoliday.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' The pattern is trimmed here as it is in SaveHolidays, so a name typed with spaces
            ' around it finds the rows saved under it.
            adHoliday.SelectCommand.Parameters.AddWithValue("@HPattern", Trim(cboHoliDayPattern.Text))
            adHoliday.SelectCommand.Parameters.AddWithValue("@FY", FYKey())
            adHoliday.SelectCommand.CommandTimeout = 0
            adHoliday.Fill(dsHoliday, "Holiday")

            sprHolidayList_Sheet1.RowCount = 0
            ' Setting the count to 0 first drops the old rows. The 30 extra rows are blank room
            ' for new entries, which validation and save skip while they stay empty; for example,
            ' 12 holidays give 42 rows.
            sprHolidayList_Sheet1.RowCount = dsHoliday.Tables(0).Rows.Count + 30
            For intRow = 0 To dsHoliday.Tables(0).Rows.Count - 1
                With dsHoliday.Tables(0).Rows(intRow)
                    sprHolidayList_Sheet1.Cells(intRow, 0).Text = .Item("HName").ToString
                    If Not IsDBNull(.Item("HDate")) Then
                        sprHolidayList_Sheet1.Cells(intRow, 1).Text = Format(CDate(.Item("HDate")), "dd/MM/yyyy")
                        sprHolidayList_Sheet1.Cells(intRow, 2).Text = Format(CDate(.Item("HDate")), "dddd")
                    End If
                    ' A holiday with no row for the pattern yet is taken as applicable.
                    sprHolidayList_Sheet1.Cells(intRow, 3).Value = IIf(IsDBNull(.Item("HApplicable")), True, .Item("HApplicable"))
                    ' A holiday with no row for the pattern is shown as not optional.
                    sprHolidayList_Sheet1.Cells(intRow, 4).Value = IIf(IsDBNull(.Item("OptionalHoliDay")), False, .Item("OptionalHoliDay"))
                End With
            Next
            ' The rows just read match the database, so nothing is pending.
            blnHolidayChanged = False
        Catch ex As Exception
            LogError(ex.Message, "frmHolidayList - LoadHolidays", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checks every filled row: a name, a dd/MM/yyyy date inside the financial year and no name
    ''' twice. Returns the first fault, or "" when the sheet can be saved.
    ''' </summary>
    Private Function ValidateHolidays() As String
        ' The financial year runs from 1 April to 31 March; the key 2023 gives 01/04/2023 to
        ' 31/03/2024, and both ends are accepted.
        Dim datFYStart As Date = New Date(CInt(Val(FYKey())), 4, 1)
        Dim datFYEnd As Date = datFYStart.AddYears(1).AddDays(-1)
        Dim datHoliday As Date
        Dim alNames As New ArrayList
        For intRow As Integer = 0 To sprHolidayList_Sheet1.RowCount - 1
            Dim strName As String = Trim(sprHolidayList_Sheet1.Cells(intRow, 0).Text)
            Dim strDate As String = Trim(sprHolidayList_Sheet1.Cells(intRow, 1).Text)
            ' Rows with neither a name nor a date, such as the 30 spare rows, are skipped. A date
            ' with no name is reported as a fault.
            If strName = "" And strDate = "" Then Continue For
            If strName = "" Then Return "Enter the holiday name in row " & (intRow + 1).ToString & "."
            ' An exact parse in the invariant culture accepts only day/month/year with slashes, so
            ' text such as 05-04-2023 is reported rather than read in some other order.
            If Not Date.TryParseExact(strDate, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datHoliday) Then
                Return "Enter the date of " & strName & " as dd/mm/yyyy."
            End If
            If datHoliday < datFYStart Or datHoliday > datFYEnd Then
                Return "The date of " & strName & " is not in F.Y. " & cboFinancialYear.Text & "."
            End If
            ' Names are compared in upper case, so Diwali and DIWALI count as the same. Pattern
            ' rows are matched to holidays by name alone, so two equal names would share one
            ' pattern row.
            If alNames.Contains(UCase(strName)) Then Return strName & " is entered more than once."
            alNames.Add(UCase(strName))
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Replaces the year's holidays with the sheet, and the pattern's rows for these holidays
    ''' with the ticks on the sheet.
    ''' </summary>
    Private Function SaveHolidays() As Boolean
        ' Validation runs before anything is deleted, so a reported fault leaves the stored list
        ' as it was.
        Dim strFault As String = ValidateHolidays()
        If strFault <> "" Then
            MsgBox(strFault, MsgBoxStyle.Information)
            Return False
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' The whole year is removed and written again from the sheet. A row taken off with
            ' Delete leaves the database this way.
            sqlCmdTPForms = New SqlCommand("Delete From [HoliDayMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            For intRow As Integer = 0 To sprHolidayList_Sheet1.RowCount - 1
                Dim strName As String = Trim(sprHolidayList_Sheet1.Cells(intRow, 0).Text)
                If strName = "" Then Continue For
                ' This cannot fail here, because ValidateHolidays has already accepted the same
                ' text for every named row.
                Dim datHoliday As Date = Date.ParseExact(Trim(sprHolidayList_Sheet1.Cells(intRow, 1).Text), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                sqlCmdTPForms = New SqlCommand("Insert Into [HoliDayMaster] (DeductorAssesseeNo,HName,HDate,FY) Values (@DeductorAssesseeNo,@HName,@HDate,@FY)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.Add("@HName", SqlDbType.NVarChar).Value = strName
                sqlCmdTPForms.Parameters.Add("@HDate", SqlDbType.SmallDateTime).Value = datHoliday
                sqlCmdTPForms.Parameters.AddWithValue("@FY", FYKey())
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                ' The pattern's old row for this name is removed before the insert below, so each
                ' name keeps at most one row in this pattern; rows of other patterns are not
                ' touched.
                sqlCmdTPForms = New SqlCommand("Delete From [HoliDayPattern] Where DeductorAssesseeNo=@DeductorAssesseeNo And IsNull(HPattern,'')=@HPattern And HDay=@HDay", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.Add("@HPattern", SqlDbType.NVarChar).Value = Trim(cboHoliDayPattern.Text)
                sqlCmdTPForms.Parameters.Add("@HDay", SqlDbType.NVarChar).Value = strName
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                sqlCmdTPForms = New SqlCommand("Insert Into [HoliDayPattern] (DeductorAssesseeNo,HDay,HApplicable,HPattern,OptionalHoliDay) Values (@DeductorAssesseeNo,@HDay,@HApplicable,@HPattern,@OptionalHoliDay)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.Add("@HDay", SqlDbType.NVarChar).Value = strName
                ' A ticked cell, whose value is True, is stored as 1; any other value is stored as
                ' 0.
                sqlCmdTPForms.Parameters.Add("@HApplicable", SqlDbType.Bit).Value = IIf(sprHolidayList_Sheet1.Cells(intRow, 3).Value = True, 1, 0)
                sqlCmdTPForms.Parameters.Add("@HPattern", SqlDbType.NVarChar).Value = Trim(cboHoliDayPattern.Text)
                sqlCmdTPForms.Parameters.Add("@OptionalHoliDay", SqlDbType.Bit).Value = IIf(sprHolidayList_Sheet1.Cells(intRow, 4).Value = True, 1, 0)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            Next
            blnHolidayChanged = False
            ' A pattern saved for the first time now appears in the pattern list.
            LoadPatternCombo()
            Return True
        Catch ex As Exception
            LogError(ex.Message, "frmHolidayList - SaveHolidays", True)
            Return False
        Finally
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If SaveHolidays() Then
            MsgBox("Holiday list saved.", MsgBoxStyle.Information)
            ' Reloading shows the rows ordered by date, with the weekdays worked out again, and
            ' clears the change flag.
            LoadHolidays()
        End If
    End Sub

    ''' <summary>
    ''' The row is removed only from the sheet. The database loses it on the next save, which
    ''' rewrites the whole year.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intRow As Integer = sprHolidayList_Sheet1.ActiveRowIndex
        If intRow < 0 Or intRow >= sprHolidayList_Sheet1.RowCount Then Exit Sub
        ' An empty row is ignored without asking.
        If Trim(sprHolidayList_Sheet1.Cells(intRow, 0).Text) = "" Then Exit Sub
        If MsgBox("Delete " & sprHolidayList_Sheet1.Cells(intRow, 0).Text & " from the list?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sprHolidayList_Sheet1.RemoveRows(intRow, 1)
            blnHolidayChanged = True
        End If
    End Sub

    Private Sub sprHolidayList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprHolidayList.Change
        blnHolidayChanged = True
        ' An edited date fills the weekday beside it; for example, 26/01/2024 gives Friday. Text
        ' that does not parse as dd/MM/yyyy blanks the weekday.
        If e.Column = 1 Then
            Dim datHoliday As Date
            If Date.TryParseExact(Trim(sprHolidayList_Sheet1.Cells(e.Row, 1).Text), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datHoliday) Then
                sprHolidayList_Sheet1.Cells(e.Row, 2).Text = Format(datHoliday, "dddd")
            Else
                sprHolidayList_Sheet1.Cells(e.Row, 2).Text = ""
            End If
        End If
        ' A new row is taken as applicable for the pattern.
        If e.Column = 0 And sprHolidayList_Sheet1.Cells(e.Row, 3).Value Is Nothing Then
            sprHolidayList_Sheet1.Cells(e.Row, 3).Value = True
        End If
    End Sub

    ''' <summary>
    ''' Unsaved changes are offered for saving before another year or pattern is shown.
    ''' </summary>
    Private Function ConfirmDiscard() As Boolean
        ' Returns True when the caller may go on to another year, pattern or closing. Users who
        ' cannot save are never asked.
        If Not blnHolidayChanged Or (blnReadOnly = True And blnAdminLevel = False) Then Return True
        Select Case MsgBox("Save the changes to the holiday list?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
            Case MsgBoxResult.Yes
                ' Returning the result of the save means a validation fault keeps the user on the
                ' current year and pattern.
                Return SaveHolidays()
            Case MsgBoxResult.No
                Return True
            Case Else
                ' Cancel, or closing the message, keeps the current view.
                Return False
        End Select
    End Function

    ''' <summary>
    ''' These hold the year and the trimmed pattern whose holidays are on the sheet. Both start
    ''' empty, so the first ShowSelection always loads.
    ''' </summary>
    Dim strShownFY As String = ""
    Dim strShownPattern As String = ""

    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If blnFormLoadInProgress Then Exit Sub
        ShowSelection()
    End Sub

    ''' <summary>
    ''' The Leave event also lands here, so a pattern that was typed rather than picked is loaded
    ''' when focus leaves the box.
    ''' </summary>
    Private Sub cboHoliDayPattern_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHoliDayPattern.SelectedIndexChanged, cboHoliDayPattern.Leave
        If blnFormLoadInProgress Then Exit Sub
        ShowSelection()
    End Sub

    Private Sub ShowSelection()
        ' Nothing is reloaded, and no edits are lost, when the selection has not really changed;
        ' this happens, for example, when focus leaves the pattern box without a new entry.
        If cboFinancialYear.Text = strShownFY And Trim(cboHoliDayPattern.Text) = strShownPattern Then Exit Sub
        ' The changes belong to the year and pattern shown before the switch, so they are saved
        ' under those.
        Dim strNewFY As String = cboFinancialYear.Text, strNewPattern As String = cboHoliDayPattern.Text
        If blnHolidayChanged Then
            ' The flag keeps the combo handlers from re-entering ShowSelection while the texts are
            ' swapped.
            blnFormLoadInProgress = True
            cboFinancialYear.Text = strShownFY
            cboHoliDayPattern.Text = strShownPattern
            Dim blnGoOn As Boolean = ConfirmDiscard()
            cboFinancialYear.Text = strNewFY
            cboHoliDayPattern.Text = strNewPattern
            blnFormLoadInProgress = False
            ' On Cancel or a failed save, the shown year and pattern keep their old values and the
            ' sheet keeps the unsaved edits, so the next change of selection asks again.
            If Not blnGoOn Then Exit Sub
        End If
        strShownFY = strNewFY
        strShownPattern = Trim(strNewPattern)
        LoadHolidays()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' The codes are FarPoint print header codes: /fz sets font size, /c centres, /fb1 and /fb0
        ' switch bold on and off, and /n starts a new line.
        strHeader = "/fz""11""/c/fb1Holiday List for F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & _
                    "/fz""11""/n/c/fb0" & IIf(Trim(cboHoliDayPattern.Text) = "", "", "Holiday Pattern: " & Trim(cboHoliDayPattern.Text))
        ' The footer carries the time of printing.
        PrintSpreadSheet(sprHolidayList, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmHolidayList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form stays open when the user cancels or the save fails.
        If Not ConfirmDiscard() Then e.Cancel = True
    End Sub

End Class
