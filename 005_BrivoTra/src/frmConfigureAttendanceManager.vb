Imports System.Data.SqlClient
''' <summary>
''' Attendance > Attendance Manager: what the attendance manager (Employee Login.exe) shows for the
''' selected organisation, the company heading with its font in [Configure Attendance Manager]
''' and the dated event headings in [Company Event Details].
''' </summary>
Public Class frmConfigureAttendanceManager

    ''' <summary>
    ''' This is an in-memory copy of the organisation's events. Row i is list item i, because
    ''' ShowEvents adds one item per row in row order. Add and Remove change only this table; the
    ''' database changes only on Save.
    ''' </summary>
    Private tblEvents As DataTable

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmConfigureAttendanceManager_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lblOrganisation.Text = strDeductorName
            ' Save is disabled only for a read-only user who is not at admin level.
            btnSave.Enabled = Not (blnReadOnly And Not blnAdminLevel)
            LoadSettings(intDeductorAssesseeNo)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmConfigureAttendanceManager - Load", True)
        End Try
    End Sub

    Friend Sub LoadSettings(ByVal lngAssesseeNo As Long)
        ' These defaults come first, so an organisation without a stored row shows its own name in
        ' bold 12-point.
        txtCompanyHeader.Text = strDeductorName
        txtCompanyHeader.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        txtEventHeading.Font = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular)
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand("Select CompanyHeader,FontName,FontSize,FontStyle From [Configure Attendance Manager] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
        Using rdrSettings As SqlDataReader = sqlCmdTPForms.ExecuteReader
            If rdrSettings.Read Then
                txtCompanyHeader.Text = rdrSettings("CompanyHeader").ToString
                ' MakeFont falls back to the bold default just set if the stored font cannot be
                ' built.
                txtCompanyHeader.Font = MakeFont(rdrSettings("FontName").ToString, rdrSettings("FontSize"), rdrSettings("FontStyle").ToString, txtCompanyHeader.Font)
            End If
        End Using
        tblEvents = New DataTable
        Dim adEvents As New SqlDataAdapter("Select EventID,EventDate,EventHeading,EventFontName,EventFontSize,EventFontStyle,DisplayEvent From [Company Event Details] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By EventDate", cnTpForms)
        adEvents.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
        adEvents.Fill(tblEvents)
        If tblEvents.Rows.Count > 0 Then
            ' The event font is read from the first row only, the earliest by date. Save writes
            ' one font to every event, so the rows share it.
            txtEventHeading.Font = MakeFont(tblEvents.Rows(0)("EventFontName").ToString, tblEvents.Rows(0)("EventFontSize"), tblEvents.Rows(0)("EventFontStyle").ToString, txtEventHeading.Font)
        End If
        ShowEvents()
        ' sqlCmdTPForms is shared with other code, so it is released here.
        sqlCmdTPForms = Nothing
    End Sub

    ''' <summary>
    ''' The style is stored as its name ("Bold, Italic"); an unreadable row keeps the given font.
    ''' </summary>
    Friend Shared Function MakeFont(ByVal strName As String, ByVal objSize As Object, ByVal strStyle As String, ByVal fntDefault As Font) As Font
        Try
            ' An empty name or a null size keeps the default. For example, "Bold, Italic" parses
            ' to both flags combined; any name that Enum.Parse rejects, or a size that cannot be
            ' converted, throws and is caught below.
            If strName = "" Or IsDBNull(objSize) Then Return fntDefault
            Dim styFont As FontStyle = FontStyle.Regular
            If strStyle <> "" Then styFont = CType([Enum].Parse(GetType(FontStyle), strStyle), FontStyle)
            Return New Font(strName, CSng(objSize), styFont)
        Catch ex As Exception
            Return fntDefault
        End Try
    End Function

    Private Sub ShowEvents()
        lstEvents.Items.Clear()
        For Each drEvent As DataRow In tblEvents.Rows
            ' An event is marked "(hidden)" when DisplayEvent is null or False, which is the same
            ' test the selection handler uses for the check box.
            lstEvents.Items.Add(Format(drEvent("EventDate"), "dd/MM/yyyy") & "  " & drEvent("EventHeading").ToString & IIf(drEvent("DisplayEvent") Is DBNull.Value OrElse drEvent("DisplayEvent") = False, "  (hidden)", ""))
        Next
    End Sub

    Private Sub btnHeaderFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeaderFont.Click
        Dim dlgFont As New FontDialog
        dlgFont.Font = txtCompanyHeader.Font
        ' The dialog opens with the current font. Cancel leaves the font unchanged.
        If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then txtCompanyHeader.Font = dlgFont.Font
    End Sub

    Private Sub btnEventFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEventFont.Click
        Dim dlgFont As New FontDialog
        dlgFont.Font = txtEventHeading.Font
        If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then txtEventHeading.Font = dlgFont.Font
    End Sub

    Private Sub lstEvents_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstEvents.SelectedIndexChanged
        If lstEvents.SelectedIndex = -1 Then Exit Sub
        ' The list index is used directly as the row index, which holds because the list is
        ' rebuilt from the table after every change.
        Dim drEvent As DataRow = tblEvents.Rows(lstEvents.SelectedIndex)
        dtpEventDate.Value = drEvent("EventDate")
        txtEventHeading.Text = drEvent("EventHeading").ToString
        chkDisplayEvent.Checked = Not (drEvent("DisplayEvent") Is DBNull.Value OrElse drEvent("DisplayEvent") = False)
    End Sub

    Private Sub btnAddEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEvent.Click
        If Trim(txtEventHeading.Text) = "" Then
            MsgBox("Enter the event heading.", MsgBoxStyle.Information)
            txtEventHeading.Focus()
            Exit Sub
        End If
        Dim drEvent As DataRow
        ' With an event selected, Add overwrites that row; otherwise it appends a new one.
        If lstEvents.SelectedIndex <> -1 Then
            drEvent = tblEvents.Rows(lstEvents.SelectedIndex)
        Else
            drEvent = tblEvents.NewRow
            ' A new ID is one more than the highest in the table. For IDs 3 and 7 the new one is
            ' 8; an empty table gives 1. Removed rows are gone from the table, so their IDs are
            ' not counted.
            Dim lngMax As Long = 0
            For Each drOld As DataRow In tblEvents.Rows
                If Not IsDBNull(drOld("EventID")) AndAlso drOld("EventID") > lngMax Then lngMax = drOld("EventID")
            Next
            drEvent("EventID") = lngMax + 1
            tblEvents.Rows.Add(drEvent)
        End If
        ' Date drops the time part, so only the day is stored.
        drEvent("EventDate") = dtpEventDate.Value.Date
        drEvent("EventHeading") = Trim(txtEventHeading.Text)
        drEvent("DisplayEvent") = chkDisplayEvent.Checked
        ShowEvents()
        ' Clearing also deselects the list, so the next Add creates a new event instead of editing
        ' the last one.
        ClearEvent()
    End Sub

    Private Sub btnRemoveEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEvent.Click
        If lstEvents.SelectedIndex = -1 Then Exit Sub
        ' The row is removed from the table at once. Its database row disappears only when Save
        ' writes the events again.
        tblEvents.Rows.RemoveAt(lstEvents.SelectedIndex)
        ShowEvents()
        ClearEvent()
    End Sub

    Private Sub btnNewEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEvent.Click
        ClearEvent()
    End Sub

    Private Sub ClearEvent()
        ' Setting SelectedIndex to -1 raises SelectedIndexChanged, which returns at its -1 check,
        ' so the cleared fields are not refilled.
        lstEvents.SelectedIndex = -1
        txtEventHeading.Text = ""
        dtpEventDate.Value = Today
        chkDisplayEvent.Checked = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' An assessee number of 0 means no organisation is selected, and saving would write
            ' rows under 0.
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            SaveSettings(intDeductorAssesseeNo)
            MsgBox("Attendance manager settings saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmConfigureAttendanceManager - btnSave_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' One heading row per organisation; the events are written again as listed. Pictures in
    ''' [Company Event Photo Gallery] stay with their EventID.
    ''' </summary>
    Friend Sub SaveSettings(ByVal lngAssesseeNo As Long)
        CheckDatabaseConnection()
        ' The first statements of this batch replace the single heading row and delete all events
        ' of the organisation. The loop below then inserts the events again from tblEvents.
        sqlCmdTPForms = New SqlCommand("Delete From [Configure Attendance Manager] Where DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                                       "Insert Into [Configure Attendance Manager] (DeductorAssesseeNo,CompanyHeader,FontName,FontSize,FontStyle) Values (@DeductorAssesseeNo,@CompanyHeader,@FontName,@FontSize,@FontStyle)" & vbCrLf & _
                                       "Delete From [Company Event Details] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
        With sqlCmdTPForms.Parameters
            .AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
            .AddWithValue("@CompanyHeader", txtCompanyHeader.Text)
            .AddWithValue("@FontName", txtCompanyHeader.Font.Name)
            .AddWithValue("@FontSize", CDbl(txtCompanyHeader.Font.Size))
            .AddWithValue("@FontStyle", txtCompanyHeader.Font.Style.ToString)
        End With
        sqlCmdTPForms.ExecuteNonQuery()
        For Each drEvent As DataRow In tblEvents.Rows
            ' EventID is an identity column (since UpdateDatabaseVersionFrom910To920); the events keep their IDs, which the photo gallery rows refer to.
            sqlCmdTPForms = New SqlCommand("Set IDENTITY_INSERT [Company Event Details] On" & vbCrLf & "Insert Into [Company Event Details] (EventID,DeductorAssesseeNo,EventDate,EventHeading,EventFontName,EventFontSize,EventFontStyle,DisplayEvent)" & _
                                           " Values (@EventID,@DeductorAssesseeNo,@EventDate,@EventHeading,@EventFontName,@EventFontSize,@EventFontStyle,@DisplayEvent)" & vbCrLf & "Set IDENTITY_INSERT [Company Event Details] Off", cnTpForms)
            With sqlCmdTPForms.Parameters
                .AddWithValue("@EventID", drEvent("EventID"))
                .AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
                .AddWithValue("@EventDate", drEvent("EventDate"))
                .AddWithValue("@EventHeading", drEvent("EventHeading").ToString)
                ' Every event is saved with the font of txtEventHeading, so one font applies to
                ' all events.
                .AddWithValue("@EventFontName", txtEventHeading.Font.Name)
                .AddWithValue("@EventFontSize", CDbl(txtEventHeading.Font.Size))
                .AddWithValue("@EventFontStyle", txtEventHeading.Font.Style.ToString)
                ' A null DisplayEvent is saved as False.
                .AddWithValue("@DisplayEvent", IIf(IsDBNull(drEvent("DisplayEvent")), False, drEvent("DisplayEvent")))
            End With
            sqlCmdTPForms.ExecuteNonQuery()
        Next
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
