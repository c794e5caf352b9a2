Imports System.Data.SqlClient
''' <summary>
''' Attendance > Attendance Codes: the code letters, colours, descriptions and the "mark for
''' request" choice of the fixed attendance code types of the selected organisation, kept in
''' [AttendanceCode]. The IDs are those the attendance register and salary screens look up
''' (1 Paid Leaves ... 14 Time Deferment, 16 weekday and holiday on the same day). An
''' organisation without rows starts from the defaults below.
''' </summary>
Public Class frmCustomize

    ''' <summary>
    ''' This table is the grid's data source. Cell edits write into it directly, and Save writes it
    ''' out as it stands.
    ''' </summary>
    Private tblCodes As DataTable

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' ID, type, code and colour of each type; 16 is the row the database patch adds (WH,
    ''' colour 164,164,213).
    ''' </summary>
    Friend Shared Function DefaultCodes() As DataTable
        ' The column names match [AttendanceCode], so LoadCodes can copy stored values field by
        ' field.
        Dim tblDefault As New DataTable("AttendanceCode")
        tblDefault.Columns.Add("AttCodeID", GetType(Long))
        tblDefault.Columns.Add("AttCodeType", GetType(String))
        tblDefault.Columns.Add("AttCode", GetType(String))
        tblDefault.Columns.Add("AttCodeColor", GetType(String))
        tblDefault.Columns.Add("Description", GetType(String))
        tblDefault.Columns.Add("MarkForRequest", GetType(Boolean))
        ' The array holds Color values, one row per type. There is no ID 15.
        Dim arrDefaults(,) As Object = { _
            {1, "Paid Leaves", "PL", Color.LightGreen, True}, _
            {2, "Unpaid Leaves", "UL", Color.LightSalmon, True}, _
            {3, "Weekday Off", "WO", Color.LightGray, False}, _
            {4, "Compensatory Off", "CO", Color.Khaki, True}, _
            {5, "Holiday", "H", Color.LightBlue, False}, _
            {6, "Optional Holiday", "OH", Color.PaleTurquoise, True}, _
            {7, "Vacation", "V", Color.Plum, True}, _
            {8, "On Duty", "OD", Color.Wheat, True}, _
            {9, "On Tour", "OT", Color.Tan, True}, _
            {10, "Present", "P", Color.White, False}, _
            {11, "Absent", "A", Color.LightCoral, False}, _
            {12, "First Half Present", "FH", Color.LightYellow, True}, _
            {13, "Second Half Present", "SH", Color.LemonChiffon, True}, _
            {14, "Time Deferment", "TD", Color.Thistle, True}, _
            {16, "Weekday & Holiday on Same day", "WH", Color.FromArgb(164, 164, 213), False}}
        For i As Integer = 0 To arrDefaults.GetUpperBound(0)
            ' Colours are stored as ARGB integers in text form; Color.White, for example, becomes
            ' "-1". Descriptions start empty.
            tblDefault.Rows.Add(arrDefaults(i, 0), arrDefaults(i, 1), arrDefaults(i, 2), CType(arrDefaults(i, 3), Color).ToArgb.ToString, "", arrDefaults(i, 4))
        Next
        Return tblDefault
    End Function

    Private Sub frmCustomize_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            lblOrganisation.Text = strDeductorName
            tblCodes = LoadCodes(intDeductorAssesseeNo)
            ' With AutoGenerateColumns off, only the grid's own designed columns are shown.
            dgvCodes.AutoGenerateColumns = False
            dgvCodes.DataSource = tblCodes
            btnSave.Enabled = Not (blnReadOnly And Not blnAdminLevel)
            ' Painting runs after binding, so each colour cell's background shows the colour it
            ' holds.
            PaintColours()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmCustomize - Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' The stored rows of the organisation, plus a default row for each type it lacks.
    ''' </summary>
    Friend Shared Function LoadCodes(ByVal lngAssesseeNo As Long) As DataTable
        Dim tblResult As DataTable = DefaultCodes()
        Dim tblStored As New DataTable
        CheckDatabaseConnection()
        Dim adCodes As New SqlDataAdapter("Select AttCodeID,AttCodeType,AttCode,AttCodeColor,Description,MarkForRequest From [AttendanceCode] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
        adCodes.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
        adCodes.Fill(tblStored)
        For Each drStored As DataRow In tblStored.Rows
            ' A stored row overwrites the default with the same ID. A stored ID missing from the
            ' defaults is appended as a new row.
            Dim drFound() As DataRow = tblResult.Select("AttCodeID=" & CLng(drStored("AttCodeID")).ToString)
            Dim drCode As DataRow
            If drFound.Length > 0 Then
                drCode = drFound(0)
            Else
                drCode = tblResult.NewRow
                drCode("AttCodeID") = drStored("AttCodeID")
                tblResult.Rows.Add(drCode)
            End If
            ' A null type keeps the default type name, so the type stays readable in the grid and
            ' in CheckCodes' messages.
            If Not IsDBNull(drStored("AttCodeType")) Then drCode("AttCodeType") = drStored("AttCodeType")
            drCode("AttCode") = drStored("AttCode").ToString
            drCode("AttCodeColor") = drStored("AttCodeColor").ToString
            drCode("Description") = drStored("Description").ToString
            ' A null MarkForRequest becomes False.
            drCode("MarkForRequest") = IIf(IsDBNull(drStored("MarkForRequest")), False, drStored("MarkForRequest"))
        Next
        ' AcceptChanges marks every row as unchanged, so the table starts clean whether it was
        ' built from defaults or from stored rows.
        tblResult.AcceptChanges()
        Return tblResult
    End Function

    Private Sub PaintColours()
        For Each dgvRow As DataGridViewRow In dgvCodes.Rows
            Dim strColour As String = dgvRow.Cells(colColor.Index).Value.ToString
            ' Cells holding non-numeric text keep their default background.
            If IsNumeric(strColour) Then dgvRow.Cells(colColor.Index).Style.BackColor = Color.FromArgb(CInt(strColour))
        Next
    End Sub

    Private Sub dgvCodes_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCodes.CellDoubleClick
        ' Only the colour column of a data row opens the dialog. A header double-click has
        ' RowIndex -1.
        If e.RowIndex < 0 Or e.ColumnIndex <> colColor.Index Then Exit Sub
        Dim dlgColour As New ColorDialog
        Dim strColour As String = dgvCodes.Rows(e.RowIndex).Cells(colColor.Index).Value.ToString
        If IsNumeric(strColour) Then dlgColour.Color = Color.FromArgb(CInt(strColour))
        If dlgColour.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen colour is written in the same ARGB text form as the defaults, and the
            ' grid is repainted.
            dgvCodes.Rows(e.RowIndex).Cells(colColor.Index).Value = dlgColour.Color.ToArgb.ToString
            PaintColours()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' EndEdit commits the cell still being edited, so it is checked and saved.
            dgvCodes.EndEdit()
            Dim strMessage As String = CheckCodes(tblCodes)
            If strMessage <> "" Then
                MsgBox(strMessage, MsgBoxStyle.Information)
                Exit Sub
            End If
            SaveCodes(intDeductorAssesseeNo, tblCodes)
            MsgBox("Attendance codes saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmCustomize - btnSave_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Every type needs a code, and no two types may share one, since the registers tell the
    ''' types apart by it.
    ''' </summary>
    Friend Shared Function CheckCodes(ByVal tblCheck As DataTable) As String
        Dim colSeen As New Collection
        For Each drCode As DataRow In tblCheck.Rows
            ' Codes are compared trimmed and uppercased, so "pl " and "PL" count as the same code.
            ' The first blank or repeated code found is reported; an empty string means every code
            ' is valid.
            Dim strCode As String = UCase(Trim(drCode("AttCode").ToString))
            If strCode = "" Then Return "Enter the code of " & drCode("AttCodeType").ToString & "."
            If colSeen.Contains(strCode) Then Return "The code " & strCode & " is given to more than one type."
            colSeen.Add(strCode, strCode)
        Next
        Return ""
    End Function

    Friend Sub SaveCodes(ByVal lngAssesseeNo As Long, ByVal tblSave As DataTable)
        CheckDatabaseConnection()
        ' All rows of the organisation are deleted and every row of the table is inserted again,
        ' including untouched defaults. After a save the organisation has one stored row per type.
        sqlCmdTPForms = New SqlCommand("Delete From [AttendanceCode] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
        sqlCmdTPForms.ExecuteNonQuery()
        For Each drCode As DataRow In tblSave.Rows
            sqlCmdTPForms = New SqlCommand("Insert Into [AttendanceCode] (DeductorAssesseeNo,AttCodeID,AttCodeType,AttCode,AttCodeColor,Description,MarkForRequest)" & _
                                           " Values (@DeductorAssesseeNo,@AttCodeID,@AttCodeType,@AttCode,@AttCodeColor,@Description,@MarkForRequest)", cnTpForms)
            With sqlCmdTPForms.Parameters
                .AddWithValue("@DeductorAssesseeNo", lngAssesseeNo)
                .AddWithValue("@AttCodeID", drCode("AttCodeID"))
                .AddWithValue("@AttCodeType", drCode("AttCodeType").ToString)
                ' The code is saved trimmed, with its case kept.
                .AddWithValue("@AttCode", Trim(drCode("AttCode").ToString))
                .AddWithValue("@AttCodeColor", drCode("AttCodeColor").ToString)
                .AddWithValue("@Description", drCode("Description").ToString)
                .AddWithValue("@MarkForRequest", IIf(IsDBNull(drCode("MarkForRequest")), False, drCode("MarkForRequest")))
            End With
            sqlCmdTPForms.ExecuteNonQuery()
        Next
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
