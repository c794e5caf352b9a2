Imports System.Data.SqlClient

''' <summary>
''' ESIC Form 2: declaration of additions to (or deletions from) an insured person's family. The
''' family rows go to [FormNo 2 Details] keyed by EmployeeID, as frmForm1A keys its rows: the
''' patches drop [FormNo 2] and the AssesseeNo column, so the header is taken from the screen only.
''' Preview and print use the FormNo2ESIC report.
''' </summary>
Public Class frmForm2

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Centres the two title labels, then binds the employee list. DisplayMember is set before
    ''' DataSource so that the combo shows the joined Name column from the first binding.
    ''' </summary>
    Private Sub frmForm2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            FormSettings()
            ' Each label's left edge is half the form width less half the label's own width. A
            ' form 800 wide and a label 200 wide give x = 400 - 100 = 300.
            Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
            Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)

            ' The LEFT JOIN keeps employees who have no ESIC row; their insurance number is blank.
            Dim dtEmpList As New DataTable
            ' The derived table B adds EID and ESICID to every row.
            ' cboEmpname_SelectedIndexChanged reads ESICID from the bound row and
            ' SelectedEmployeeId reads EmployeeId, so both names must stay in this select list.
            StrSql = "Select EmployeeId,AssesseeNo,FirstName+' '+MiddleName+' '+LastName As Name,B.* From [EmployeeInfo] " & _
                      "LEFT JOIN (select EmployeeID AS EID,ESICID From [Employee ESIC Details] Where DeductorAssesseeNo=@DedAssNo) B On EmployeeID=B.EID Where DeductorId=@DeductorId Order By Name"
            Dim AdapterEmpList As New SqlDataAdapter(StrSql, cnTpForms)
            AdapterEmpList.SelectCommand.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            AdapterEmpList.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            AdapterEmpList.Fill(dtEmpList)
            cboEmpname.DisplayMember = "Name"
            cboEmpname.DataSource = dtEmpList
        Catch ex As Exception
            ' If the query fails before the combo is bound, the form still opens but has no
            ' employee list.
            LogError(ex.Message, "frmForm2_Load", True)
        Finally
            ' StrSql is shared with the other handlers, so it is cleared whether or not the load
            ' succeeded.
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The panel and the five buttons take their background images from controls on
    ''' frmAttaindenceRegForm only when blnApplyColorTheme is set. Otherwise the designer's look
    ''' stays.
    ''' </summary>
    Private Sub FormSettings()
        'On Form Load Change The Color Theme.
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
    End Sub

    ''' <summary>
    ''' The employee's EmployeeID, the key of the family rows; 0 when no employee is selected.
    ''' </summary>
    Private Function SelectedEmployeeId() As Long
        ' The combo is bound to a DataTable, so each item is a row view and the selected row's
        ' EmployeeId is read by column name.
        If cboEmpname.SelectedIndex = -1 Then Return 0
        Return cboEmpname.Items(cboEmpname.SelectedIndex)("EmployeeId")
    End Function

    Private Sub cboEmpname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpname.SelectedIndexChanged
        Try
            ' The grid is cleared before the selection check. Losing the selection therefore
            ' leaves an empty grid and a hidden saved label rather than the previous employee's
            ' rows.
            SprFamily_Sheet1.ClearRange(0, 0, SprFamily_Sheet1.RowCount, SprFamily_Sheet1.ColumnCount, True)
            lblFiilFromSave.Visible = False
            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Employees without an ESIC row come through the LEFT JOIN with a null ESICID and get
            ' a blank insurance number.
            txtInsuranceNo.Text = IIf(IsDBNull(cboEmpname.Items(cboEmpname.SelectedIndex)("ESICID")), "", cboEmpname.Items(cboEmpname.SelectedIndex)("ESICID"))
            ' Designation, block name, place and date are never read from the database, so each
            ' change of employee resets them: place to the organisation's city and date to today
            ' as dd/MM/yyyy.
            txtDesignation.Text = ""
            txtBlockName.Text = ""
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")

            Dim dtDetails As New DataTable
            Dim sqlDADetails As New SqlDataAdapter("SELECT * FROM dbo.[FormNo 2 Details] WHERE EmployeeID=@EmployeeID", cnTpForms)
            sqlDADetails.SelectCommand.Parameters.AddWithValue("@EmployeeID", SelectedEmployeeId())
            sqlDADetails.Fill(dtDetails)
            ' The label shows that the grid was filled from saved rows; it stays hidden when the
            ' employee has none.
            lblFiilFromSave.Visible = (dtDetails.Rows.Count > 0)
            ' One blank row always stays free for entry.
            If dtDetails.Rows.Count >= SprFamily_Sheet1.RowCount Then SprFamily_Sheet1.RowCount = dtDetails.Rows.Count + 1
            ' Saved rows fill the sheet from row 0 in the order the query returns them. With a
            ' 10-row sheet and 12 saved rows, the sheet first grows to 13, so row 12 stays blank.
            For i As Integer = 0 To dtDetails.Rows.Count - 1
                With dtDetails.Rows(i)
                    SprFamily_Sheet1.Cells(i, 0).Text = .Item("Name").ToString
                    SprFamily_Sheet1.Cells(i, 1).Text = .Item("DOB").ToString
                    SprFamily_Sheet1.Cells(i, 2).Text = .Item("Relationship").ToString
                    SprFamily_Sheet1.Cells(i, 3).Text = .Item("DateChangeReason").ToString
                    ' A bit column's text is "True" or "False", and a null gives "". Only a stored
                    ' True therefore ticks the check cells in columns 4 and 5.
                    SprFamily_Sheet1.Cells(i, 4).Value = (.Item("ResidingWith").ToString = "True")
                    SprFamily_Sheet1.Cells(i, 5).Value = (.Item("ResidingWith1").ToString = "True")
                    SprFamily_Sheet1.Cells(i, 6).Text = .Item("ResidingDistt").ToString
                    SprFamily_Sheet1.Cells(i, 7).Text = .Item("ResidingState").ToString
                    SprFamily_Sheet1.Cells(i, 8).Text = .Item("IMPName").ToString
                End With
            Next
        Catch ex As Exception
            LogError(ex.Message, "cboEmpname_SelectedIndexChanged", True)
        Finally
            ' The shared command and string are cleared and the shared reader is closed if set.
            ' The cursor returns to default even after the early exit.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the employee's family rows in one batch. Rows whose name is blank are not saved.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            sqlCmdTPForms = New SqlCommand
            ' The batch starts with the delete, so the employee's previous rows are replaced
            ' rather than merged. With no named rows, the batch is only the delete, and saving
            ' clears the employee's family.
            StrSql = "Delete From [FormNo 2 Details] Where EmployeeID=@EmployeeID"
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", SelectedEmployeeId())
            For i As Integer = 0 To SprFamily_Sheet1.RowCount - 1
                If Trim(SprFamily_Sheet1.Cells(i, 0).Text) <> "" Then
                    ' Each row's parameters carry the row index, so row 3 uses @Name3, @DOB3 and
                    ' so on, and no two names clash within the batch. @EmployeeID is added once
                    ' and shared by every insert.
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNo 2 Details] (Name,DOB,DateChangeReason,Relationship,ResidingWith,ResidingWith1,ResidingDistt,ResidingState,IMPName,EmployeeID) " & _
                        "Values (@Name" & i & ",@DOB" & i & ",@Reason" & i & ",@Relationship" & i & ",@Residing" & i & ",@NotResiding" & i & ",@Distt" & i & ",@State" & i & ",@IMP" & i & ",@EmployeeID)"
                    With sqlCmdTPForms.Parameters
                        .AddWithValue("@Name" & i, SprFamily_Sheet1.Cells(i, 0).Text)
                        ' If() turns a Nothing cell text into an empty string, because a parameter
                        ' whose value is Nothing is sent as not supplied.
                        .AddWithValue("@DOB" & i, If(SprFamily_Sheet1.Cells(i, 1).Text, ""))
                        .AddWithValue("@Relationship" & i, If(SprFamily_Sheet1.Cells(i, 2).Text, ""))
                        .AddWithValue("@Reason" & i, If(SprFamily_Sheet1.Cells(i, 3).Text, ""))
                        ' An unticked check cell may hold Nothing, which is saved as False; a
                        ' ticked cell converts to True.
                        .AddWithValue("@Residing" & i, CBool(IIf(SprFamily_Sheet1.Cells(i, 4).Value Is Nothing, False, SprFamily_Sheet1.Cells(i, 4).Value)))
                        .AddWithValue("@NotResiding" & i, CBool(IIf(SprFamily_Sheet1.Cells(i, 5).Value Is Nothing, False, SprFamily_Sheet1.Cells(i, 5).Value)))
                        .AddWithValue("@Distt" & i, If(SprFamily_Sheet1.Cells(i, 6).Text, ""))
                        .AddWithValue("@State" & i, If(SprFamily_Sheet1.Cells(i, 7).Text, ""))
                        .AddWithValue("@IMP" & i, If(SprFamily_Sheet1.Cells(i, 8).Text, ""))
                    End With
                End If
            Next
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            ' A timeout of 0 lets the batch run without a time limit, however many rows it holds.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            lblFiilFromSave.Visible = True
            MsgBox("Form Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every family row of the selected employee. It then reruns the selection handler so
    ''' the grid and header fields reload as for a fresh selection.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If cboEmpname.SelectedIndex = -1 Then Exit Sub
            StrSql = "Delete From [FormNo 2 Details] Where EmployeeID=@EmployeeID"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", SelectedEmployeeId())
            sqlCmdTPForms.ExecuteNonQuery()
            cboEmpname_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds crForm2ESIC from the fields and the family rows on screen. Refused, as in frmForm1A,
    ''' when the licence is not LIC_VER and the trial has expired.
    ''' </summary>
    Private Function PopulateForm2() As Boolean
        ' Callers stop on False, so no report is built or shown without an employee.
        If cboEmpname.SelectedIndex = -1 Then Return False
        If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
            MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
            Return False
        End If
        ' A fresh report object is created on each call and kept in crForm2ESIC, which
        ' btnPreview_Click hands to the viewer.
        crForm2ESIC = New FormNo2ESIC
        SetCrText(crForm2ESIC, "txtPersonName", cboEmpname.Text)
        SetCrText(crForm2ESIC, "txtInsuranceNo", txtInsuranceNo.Text)
        SetCrText(crForm2ESIC, "txtDesignation", txtDesignation.Text)
        SetCrText(crForm2ESIC, "txtDate", mskDate.Text)
        SetCrText(crForm2ESIC, "txtPlace", txtPlace.Text)
        SetCrText(crForm2ESIC, "txtBlockName", txtBlockName.Text)

        ' The table's columns are named after the grid's column-header texts, in grid order, so
        ' renaming a header renames the column the report receives.
        Dim dtFamily As New DataTable("FamilyDetails")
        For c As Integer = 0 To SprFamily_Sheet1.ColumnCount - 1
            dtFamily.Columns.Add(SprFamily_Sheet1.ColumnHeader.Cells(0, c).Text)
        Next
        For i As Integer = 0 To SprFamily_Sheet1.RowCount - 1
            If Trim(SprFamily_Sheet1.Cells(i, 0).Text) <> "" Then
                Dim dr As DataRow = dtFamily.NewRow
                For c As Integer = 0 To SprFamily_Sheet1.ColumnCount - 1
                    ' Check columns 4 and 5 become "Yes" when ticked and "" otherwise; every other
                    ' column copies the cell text. Rows with a blank name are left out, as in
                    ' btnSave_Click.
                    dr(c) = If(c = 4 Or c = 5, IIf(CBool(IIf(SprFamily_Sheet1.Cells(i, c).Value Is Nothing, False, SprFamily_Sheet1.Cells(i, c).Value)), "Yes", ""), SprFamily_Sheet1.Cells(i, c).Text)
                Next
                dtFamily.Rows.Add(dr)
            End If
        Next
        crForm2ESIC.SetDataSource(dtFamily)
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm2() Then Exit Sub
            ' Each preview opens a new viewer window titled with the employee name in capitals.
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.2 Preview For - " & UCase(cboEmpname.Text)
            frmPreview.crsReportViewer.ReportSource = crForm2ESIC
            frmPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm2() Then Exit Sub
            ' bytePrintForm is set to formNo_2ESIC before frmPrint is shown, and crForm2ESIC is
            ' already built by PopulateForm2 at that point.
            bytePrintForm = Print_Forms.formNo_2ESIC
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
