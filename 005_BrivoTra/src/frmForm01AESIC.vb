Imports System.Data.SqlClient

''' <summary>
''' ESIC Form 01-A: the annual information of the factory or establishment. The particulars go to
''' [FormNo1A_ESIC]; proprietors/partners to [FormNo1A_ESIC_Proprietor], other offices to
''' [FormN01A_ESIC_HeadOffice] and power connections to [Form01A_ESIC_PowerConnection], all keyed by
''' the organisation's AssesseeNo. Preview and print use the Form01AESIC report.
''' </summary>
Public Class frmForm01AESIC

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmForm01AESIC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            ' The panel and button images are borrowed from frmAttaindenceRegForm when the colour
            ' theme is on.
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Both headings are centred horizontally. On an 800-wide form, a 200-wide label is placed
        ' at x = 300.
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        LoadForm01A()
    End Sub

    ''' <summary>
    ''' The header's text boxes in column order of [FormNo1A_ESIC] (the power columns are taken
    ''' from the first power-connection row).
    ''' </summary>
    Private Function HeaderFields() As Dictionary(Of String, Control)
        ' A new dictionary is built on each call. The keys are the column names of [FormNo1A_ESIC]
        ' and, with "txt" put in front, the report's text object names; the save builds its column
        ' list in this order.
        Return New Dictionary(Of String, Control) From {
            {"EstName", txtEstName}, {"EstAdd1", txtEstAdd1}, {"EstAdd2", txtEstAdd2}, {"EstPin", txtEstPin},
            {"EstPhoneNo", txtEstPhoneNo}, {"EstFaxNo", txtEstFaxNo}, {"EstEmail", txtEstEmail}, {"EstState", txtEstState},
            {"EstDistrict", txtEstDistrict}, {"EstWard", txtEstWard}, {"EstTown", txtEstTown}, {"EstPoliceStation", txtEstPoliceStation},
            {"EstHudbastNo", txtEstHudbastNo}, {"AcntNo1", txtAcntNo1}, {"BankBr1", txtBankBr1}, {"AcntNo2", txtAcntNo2},
            {"BankBr2", txtBankBr2}, {"AcntNo3", txtAcntNo3}, {"BankBr3", txtBankBr3}, {"PAN", txtPAN}, {"Circle", txtCircle},
            {"Work", txtWork}, {"WorkNature", txtWorkNature}, {"Name", txtName}, {"Designation", txtDesignation},
            {"EmployarCode", txtEmployarCode}, {"Place", txtPlace}, {"Date", mskDate}}
    End Function

    ''' <summary>
    ''' Defaults from frmOrganisationIndex, then the saved information over them.
    ''' </summary>
    Private Sub LoadForm01A()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Every header box is cleared first, so values from a previous organisation do not
            ' stay on screen.
            For Each ctl As Control In HeaderFields().Values
                ctl.Text = ""
            Next
            ' The name parts are joined with single spaces, so an empty middle name leaves two
            ' spaces between the first and last names.
            txtEstName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEstAdd1.Text = frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text
            txtEstAdd2.Text = frmOrganisationIndex.txtAddress3.Text & Space(1) & frmOrganisationIndex.txtAddress4.Text
            txtEstPin.Text = frmOrganisationIndex.txtPIN.Text
            txtEstPhoneNo.Text = frmOrganisationIndex.txtPhone.Text
            txtEstEmail.Text = frmOrganisationIndex.txtEmail.Text
            txtEstState.Text = frmOrganisationIndex.cboState.Text
            txtEstDistrict.Text = frmOrganisationIndex.txtDistrict.Text
            txtEstTown.Text = frmOrganisationIndex.cboCity.Text
            txtPAN.Text = frmOrganisationIndex.txtPAN.Text
            txtDesignation.Text = frmOrganisationIndex.txtDesignation.Text
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            ' The date defaults to today as dd/MM/yyyy until saved data replaces it.
            mskDate.Text = Format(Today, "dd/MM/yyyy")
            lblFiilFromSave.Visible = False

            StrSql = "SELECT * FROM dbo.[FormNo1A_ESIC] WHERE AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            ' Only the first saved row is read. ToString turns a DBNull column into an empty
            ' string, and each key must exist as a column, or the reader throws and the error is
            ' logged.
            If sqlReaderTPForms.Read Then
                For Each kv As KeyValuePair(Of String, Control) In HeaderFields()
                    kv.Value.Text = sqlReaderTPForms(kv.Key).ToString
                Next
                lblFiilFromSave.Visible = True
            End If
            sqlReaderTPForms.Close()

            ' Each select lists its columns in the grid's column order, because FillGrid copies
            ' them by position.
            FillGrid(SprProprietor_Sheet1, "SELECT Name,Designation,Address FROM dbo.[FormNo1A_ESIC_Proprietor] WHERE AssesseeNo=@AssesseeNo")
            FillGrid(SprOffices_Sheet1, "SELECT Address,EmpNo,PhoneNo,Work,PersonResponsible FROM dbo.[FormN01A_ESIC_HeadOffice] WHERE AssesseeNo=@AssesseeNo")
            FillGrid(SprPower_Sheet1, "SELECT PowerConnection,[No],PowerLoad,IssuingAuth FROM dbo.[Form01A_ESIC_PowerConnection] WHERE AssesseeNo=@AssesseeNo")
        Catch ex As Exception
            LogError(ex.Message, "LoadForm01A", True)
        Finally
            ' The reader is closed here as well, in case an exception left it open.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills a grid with the organisation's rows of one table (columns in grid order), keeping one
    ''' blank row free for entry.
    ''' </summary>
    Private Sub FillGrid(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal strSelect As String)
        Dim dtRows As New DataTable
        Dim sqlDA As New SqlDataAdapter(strSelect, cnTpForms)
        sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        sqlDA.Fill(dtRows)
        ' The grid keeps one blank row after the data and never has fewer than 3 rows. No rows
        ' gives 3; five rows give 6.
        sheet.RowCount = Math.Max(dtRows.Rows.Count + 1, 3)
        ' Clearing data only removes stale text while keeping cell formatting.
        sheet.ClearRange(0, 0, sheet.RowCount, sheet.ColumnCount, True)
        For i As Integer = 0 To dtRows.Rows.Count - 1
            For c As Integer = 0 To dtRows.Columns.Count - 1
                sheet.Cells(i, c).Text = dtRows.Rows(i)(c).ToString
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds an insert per non-blank grid row to the batch; numeric columns (by index) are stored as
    ''' whole numbers.
    ''' </summary>
    Private Sub AddGridInserts(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal strTable As String, ByVal strColumns() As String, ByVal intNumeric() As Integer)
        ' A row is saved only when its first cell is non-blank; text in its other cells is dropped
        ' otherwise.
        For i As Integer = 0 To sheet.RowCount - 1
            If Trim(sheet.Cells(i, 0).Text) <> "" Then
                Dim strNames As String = "", strValues As String = ""
                For c As Integer = 0 To strColumns.Length - 1
                    ' Parameter names are unique per table, column and row. Column 2 of row 4 for
                    ' FormNo1A_ESIC_Proprietor gives @FormNo1AESICProprietor2_4.
                    Dim strParam As String = "@" & strTable.Replace("_", "") & c & "_" & i
                    strNames = strNames & IIf(c = 0, "", ",") & "[" & strColumns(c) & "]"
                    strValues = strValues & IIf(c = 0, "", ",") & strParam
                    ' Numeric columns go through Val and CInt: "12 staff" stores 12, a blank
                    ' stores 0, and "2.5" rounds to 2.
                    If Array.IndexOf(intNumeric, c) >= 0 Then
                        sqlCmdTPForms.Parameters.AddWithValue(strParam, CInt(Val(sheet.Cells(i, c).Text)))
                    Else
                        ' If() turns a Nothing cell text into an empty string, so the parameter is
                        ' never null.
                        sqlCmdTPForms.Parameters.AddWithValue(strParam, If(sheet.Cells(i, c).Text, ""))
                    End If
                Next
                ' The inserts are appended to the shared StrSql and sqlCmdTPForms, so btnSave must
                ' create the command and start the batch before calling this.
                StrSql = StrSql & vbCrLf & "Insert Into [" & strTable & "] (" & strNames & ",AssesseeNo) Values (" & strValues & ",@AssesseeNo)"
            End If
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The command is created without text, so parameters can be added while the batch is
            ' built; the text is set once the batch is complete.
            sqlCmdTPForms = New SqlCommand
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' Saving replaces the whole record: all four tables lose the organisation's rows, then
            ' everything on screen is inserted, all in one batch.
            StrSql = "Delete From [FormNo1A_ESIC] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo1A_ESIC_Proprietor] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormN01A_ESIC_HeadOffice] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [Form01A_ESIC_PowerConnection] Where AssesseeNo=@AssesseeNo"
            Dim strNames As String = "", strValues As String = ""
            ' Each name and value ends with a comma, which the fixed power and AssesseeNo list
            ' appended to it continues.
            For Each kv As KeyValuePair(Of String, Control) In HeaderFields()
                strNames = strNames & "[" & kv.Key & "],"
                strValues = strValues & "@" & kv.Key & ","
                sqlCmdTPForms.Parameters.AddWithValue("@" & kv.Key, kv.Value.Text)
            Next
            ' The first power connection is also kept in the particulars row.
            sqlCmdTPForms.Parameters.AddWithValue("@PowerConnection", If(SprPower_Sheet1.Cells(0, 0).Text, ""))
            ' The grid's "No" column is stored in the particulars row as ConNo.
            sqlCmdTPForms.Parameters.AddWithValue("@ConNo", If(SprPower_Sheet1.Cells(0, 1).Text, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@PowerLoad", If(SprPower_Sheet1.Cells(0, 2).Text, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@IssuingAuth", If(SprPower_Sheet1.Cells(0, 3).Text, ""))
            StrSql = StrSql & vbCrLf & "Insert Into [FormNo1A_ESIC] (" & strNames & "PowerConnection,ConNo,PowerLoad,IssuingAuth,AssesseeNo) Values (" & strValues & "@PowerConnection,@ConNo,@PowerLoad,@IssuingAuth,@AssesseeNo)"
            AddGridInserts(SprProprietor_Sheet1, "FormNo1A_ESIC_Proprietor", New String() {"Name", "Designation", "Address"}, New Integer() {})
            ' For offices, EmpNo and PhoneNo (indexes 1 and 2) are stored as whole numbers.
            AddGridInserts(SprOffices_Sheet1, "FormN01A_ESIC_HeadOffice", New String() {"Address", "EmpNo", "PhoneNo", "Work", "PersonResponsible"}, New Integer() {1, 2})
            AddGridInserts(SprPower_Sheet1, "Form01A_ESIC_PowerConnection", New String() {"PowerConnection", "No", "PowerLoad", "IssuingAuth"}, New Integer() {})
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            sqlCmdTPForms.CommandTimeout = 0
            ' One ExecuteNonQuery runs every delete and insert; any error is logged and the
            ' message is not shown.
            sqlCmdTPForms.ExecuteNonQuery()
            lblFiilFromSave.Visible = True
            MsgBox("Form Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            StrSql = "Delete From [FormNo1A_ESIC] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo1A_ESIC_Proprietor] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormN01A_ESIC_HeadOffice] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [Form01A_ESIC_PowerConnection] Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' The form is reloaded even if the delete failed; after a successful delete it shows only
        ' the organisation-index defaults.
        LoadForm01A()
    End Sub

    ''' <summary>
    ''' A grid's non-blank rows as a table named after the grid, with its headings as columns.
    ''' </summary>
    Private Function GridTable(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal strName As String) As DataTable
        Dim dt As New DataTable(strName)
        For c As Integer = 0 To sheet.ColumnCount - 1
            ' Column names come from the grid headings, so the dataset's columns carry the same
            ' text as the headings on screen.
            dt.Columns.Add(sheet.ColumnHeader.Cells(0, c).Text)
        Next
        For i As Integer = 0 To sheet.RowCount - 1
            If Trim(sheet.Cells(i, 0).Text) <> "" Then
                Dim dr As DataRow = dt.NewRow
                For c As Integer = 0 To sheet.ColumnCount - 1
                    ' Every value is copied as text, including the numeric office columns.
                    dr(c) = sheet.Cells(i, c).Text
                Next
                dt.Rows.Add(dr)
            End If
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Builds crForm01AESIC from the screen. Refused, as in frmForm1A, when the licence is not
    ''' LIC_VER and the trial has expired.
    ''' </summary>
    Private Function PopulateForm01A() As Boolean
        ' When the check fails, nothing is built and the callers skip preview or print.
        If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
            MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
            Return False
        End If
        crForm01AESIC = New Form01AESIC
        For Each kv As KeyValuePair(Of String, Control) In HeaderFields()
            ' Each header field goes to the report object named "txt" plus its key; for example,
            ' EstPin goes to txtEstPin.
            SetCrText(crForm01AESIC, "txt" & kv.Key, kv.Value.Text)
        Next
        Dim dsForm As New DataSet
        ' The three grid tables are named Proprietor, Offices and PowerConnection in the report's
        ' dataset.
        dsForm.Tables.Add(GridTable(SprProprietor_Sheet1, "Proprietor"))
        dsForm.Tables.Add(GridTable(SprOffices_Sheet1, "Offices"))
        dsForm.Tables.Add(GridTable(SprPower_Sheet1, "PowerConnection"))
        crForm01AESIC.SetDataSource(dsForm)
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm01A() Then Exit Sub
            ' The preview title carries the establishment name in upper case.
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.01-A Preview For - " & UCase(txtEstName.Text)
            frmPreview.crsReportViewer.ReportSource = crForm01AESIC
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
            If Not PopulateForm01A() Then Exit Sub
            ' bytePrintForm is set before frmPrint opens; crForm01AESIC has already been built by
            ' PopulateForm01A.
            bytePrintForm = Print_Forms.Form_01AESIC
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
