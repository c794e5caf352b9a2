Imports System.Data.SqlClient

''' <summary>
''' ESIC Form 3: return of the declaration forms sent to the local office. The header goes to
''' [FormNo3_ESIC] and the employees to [FormNo3_ESIC_Details], both keyed by the organisation's
''' AssesseeNo. With nothing saved, the list is taken from the Form 1 declarations saved through
''' frmForm1ESIC. Preview and print use the Form3ESIC report.
''' </summary>
Public Class frmForm3ESIC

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
    ''' Applies the theme images when blnApplyColorTheme is set and centres the two title labels the
    ''' same way frmForm2 does. It then fills the screen through LoadForm3.
    ''' </summary>
    Private Sub frmForm3ESIC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        LoadForm3()
    End Sub

    ''' <summary>
    ''' Employer details from frmOrganisationIndex, then the saved return over them.
    ''' </summary>
    Private Sub LoadForm3()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Screen defaults come first from the organisation form. The name joins first, middle
            ' and last name with single spaces. The second address line joins address 4, city and
            ' state with commas, as in "A4,City,State".
            txtEstName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtEstAdd1.Text = frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
            txtEstAdd2.Text = frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text
            ' Employer code, local office and designation have no source on the organisation form,
            ' so they start blank.
            txtEmployerCode.Text = "" : txtLocalOffice.Text = "" : txtDesignation.Text = ""
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")
            lblFiilFromSave.Visible = False

            ' A saved header replaces every default, and only the first row returned is read.
            StrSql = "SELECT * FROM dbo.[FormNo3_ESIC] WHERE AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.Read Then
                txtEstName.Text = sqlReaderTPForms("EstName").ToString
                txtEmployerCode.Text = sqlReaderTPForms("EmployerCode").ToString
                txtEstAdd1.Text = sqlReaderTPForms("EstAdd1").ToString
                txtEstAdd2.Text = sqlReaderTPForms("EstAdd2").ToString
                txtLocalOffice.Text = sqlReaderTPForms("LocalOffice").ToString
                txtDesignation.Text = sqlReaderTPForms("Designation").ToString
                ' The date is read back as text, exactly as btnSave_Click wrote it from the masked
                ' box.
                mskDate.Text = sqlReaderTPForms("Date").ToString
                txtPlace.Text = sqlReaderTPForms("Place").ToString
                lblFiilFromSave.Visible = True
            End If
            ' The reader is closed before the adapter runs, because a connection without multiple
            ' active result sets allows only one open reader at a time.
            sqlReaderTPForms.Close()

            Dim dtDetails As New DataTable
            Dim sqlDADetails As New SqlDataAdapter("SELECT EmpName,EmpID,EmpFatherName,InsuranceNo FROM dbo.[FormNo3_ESIC_Details] WHERE AssesseeNo=@AssesseeNo", cnTpForms)
            sqlDADetails.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlDADetails.Fill(dtDetails)
            ' The fallback runs whenever no employee rows are saved, even if a header is saved.
            If dtDetails.Rows.Count = 0 Then
                ' Nothing saved: the employees whose Form 1 declaration is saved.
                sqlDADetails = New SqlDataAdapter("Select A.Name As EmpName,E.EmployeeId As EmpID,A.FatherName As EmpFatherName,A.InsuranceNo From [FormNo1_ESIC] A " & _
                    "Inner Join [EmployeeInfo] E On E.AssesseeNo=A.AssesseeNo Where E.DeductorId=@DeductorId Order By A.Name", cnTpForms)
                ' The fallback aliases its columns to EmpName, EmpID, EmpFatherName and
                ' InsuranceNo so that FillGrid reads both sources alike. Employees are matched to
                ' their Form 1 rows by AssesseeNo and limited to the current deductor.
                sqlDADetails.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlDADetails.Fill(dtDetails)
            End If
            FillGrid(dtDetails)
        Catch ex As Exception
            LogError(ex.Message, "LoadForm3", True)
        Finally
            ' The shared reader is closed again in case an error left it open after ExecuteReader.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the sheet to one row per employee plus a blank entry row, then clears it. Three
    ''' employees give 4 rows, with serial numbers 1 to 3 in column 0 and row 3 empty.
    ''' </summary>
    Private Sub FillGrid(ByVal dtDetails As DataTable)
        SprEmployees_Sheet1.RowCount = dtDetails.Rows.Count + 1
        ' Resizing comes before ClearRange so that the clear covers every row, including rows kept
        ' from a longer earlier list.
        SprEmployees_Sheet1.ClearRange(0, 0, SprEmployees_Sheet1.RowCount, SprEmployees_Sheet1.ColumnCount, True)
        For i As Integer = 0 To dtDetails.Rows.Count - 1
            ' The serial number is generated here and never saved by btnSave_Click, so it is
            ' renumbered from 1 on every load.
            SprEmployees_Sheet1.Cells(i, 0).Text = (i + 1).ToString
            SprEmployees_Sheet1.Cells(i, 1).Text = dtDetails.Rows(i)("EmpName").ToString
            SprEmployees_Sheet1.Cells(i, 2).Text = dtDetails.Rows(i)("EmpID").ToString
            SprEmployees_Sheet1.Cells(i, 3).Text = dtDetails.Rows(i)("EmpFatherName").ToString
            SprEmployees_Sheet1.Cells(i, 4).Text = dtDetails.Rows(i)("InsuranceNo").ToString
        Next
    End Sub

    ''' <summary>
    ''' Replaces the header and the employee rows in one batch; rows without a name are skipped.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sqlCmdTPForms = New SqlCommand
            ' The batch deletes the header and every detail row of the organisation and then
            ' inserts the header, so saving replaces the whole return instead of merging.
            StrSql = "Delete From [FormNo3_ESIC] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Delete From [FormNo3_ESIC_Details] Where AssesseeNo=@AssesseeNo" & vbCrLf & _
                     "Insert Into [FormNo3_ESIC] (EstName,EmployerCode,Date,Place,Designation,AssesseeNo,EstAdd1,EstAdd2,LocalOffice) " & _
                     "Values (@EstName,@EmployerCode,@Date,@Place,@Designation,@AssesseeNo,@EstAdd1,@EstAdd2,@LocalOffice)"
            With sqlCmdTPForms.Parameters
                ' @AssesseeNo is added once and used by both deletes, the header insert and every
                ' detail insert.
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@EstName", txtEstName.Text)
                .AddWithValue("@EmployerCode", txtEmployerCode.Text)
                ' The date goes in as the masked box's text, not as a parsed date.
                .AddWithValue("@Date", mskDate.Text)
                .AddWithValue("@Place", txtPlace.Text)
                .AddWithValue("@Designation", txtDesignation.Text)
                .AddWithValue("@EstAdd1", txtEstAdd1.Text)
                .AddWithValue("@EstAdd2", txtEstAdd2.Text)
                .AddWithValue("@LocalOffice", txtLocalOffice.Text)
            End With
            For i As Integer = 0 To SprEmployees_Sheet1.RowCount - 1
                ' Column 1 holds the name, so rows without one, such as the blank entry row, add
                ' no insert. Parameters carry the row index, so row 2 uses @EmpName2.
                If Trim(SprEmployees_Sheet1.Cells(i, 1).Text) <> "" Then
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNo3_ESIC_Details] (EmpName,EmpID,EmpFatherName,InsuranceNo,AssesseeNo) " & _
                        "Values (@EmpName" & i & ",@EmpID" & i & ",@EmpFatherName" & i & ",@InsuranceNo" & i & ",@AssesseeNo)"
                    With sqlCmdTPForms.Parameters
                        .AddWithValue("@EmpName" & i, SprEmployees_Sheet1.Cells(i, 1).Text)
                        ' If() gives "" for a Nothing cell text so that every parameter has a
                        ' value.
                        .AddWithValue("@EmpID" & i, If(SprEmployees_Sheet1.Cells(i, 2).Text, ""))
                        .AddWithValue("@EmpFatherName" & i, If(SprEmployees_Sheet1.Cells(i, 3).Text, ""))
                        .AddWithValue("@InsuranceNo" & i, If(SprEmployees_Sheet1.Cells(i, 4).Text, ""))
                    End With
                End If
            Next
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            ' A timeout of 0 means the batch has no time limit.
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

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' Deletes the organisation's header and details together in one command.
            StrSql = "Delete From [FormNo3_ESIC] Where AssesseeNo=@AssesseeNo" & vbCrLf & "Delete From [FormNo3_ESIC_Details] Where AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        ' LoadForm3 runs after the Try block whether or not the delete succeeded. With nothing
        ' saved, it shows the organisation defaults and the Form 1 employee list again.
        LoadForm3()
    End Sub

    ''' <summary>
    ''' Builds crForm3ESIC from the fields and the employee rows on screen. Refused, as in frmForm1A,
    ''' when the licence is not LIC_VER and the trial has expired.
    ''' </summary>
    Private Function PopulateForm3() As Boolean
        ' When the trial has expired on a licence other than LIC_VER, the user is told, and
        ' callers stop before any report is built.
        If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
            MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
            Return False
        End If
        ' A fresh Form3ESIC report is created on each call and kept in crForm3ESIC.
        ' btnPreview_Click uses it, or frmPrint after btnPrint_Click sets bytePrintForm.
        crForm3ESIC = New Form3ESIC
        SetCrText(crForm3ESIC, "txtEstName", txtEstName.Text)
        SetCrText(crForm3ESIC, "txtEstAdd1", txtEstAdd1.Text)
        SetCrText(crForm3ESIC, "txtEstAdd2", txtEstAdd2.Text)
        SetCrText(crForm3ESIC, "txtEmployerCode", txtEmployerCode.Text)
        SetCrText(crForm3ESIC, "txtLocalOffice", txtLocalOffice.Text)
        SetCrText(crForm3ESIC, "txtDesignation", txtDesignation.Text)
        SetCrText(crForm3ESIC, "txtDate", mskDate.Text)
        SetCrText(crForm3ESIC, "txtPlace", txtPlace.Text)

        Dim dtEmployees As New DataTable("Employees")
        ' Columns are named after the grid headers in grid order, so the report table follows any
        ' header rename.
        For c As Integer = 0 To SprEmployees_Sheet1.ColumnCount - 1
            dtEmployees.Columns.Add(SprEmployees_Sheet1.ColumnHeader.Cells(0, c).Text)
        Next
        For i As Integer = 0 To SprEmployees_Sheet1.RowCount - 1
            ' Only rows with a name in column 1 are sent, matching what btnSave_Click stores.
            ' Unlike the save, this includes the serial number in column 0.
            If Trim(SprEmployees_Sheet1.Cells(i, 1).Text) <> "" Then
                Dim dr As DataRow = dtEmployees.NewRow
                For c As Integer = 0 To SprEmployees_Sheet1.ColumnCount - 1
                    dr(c) = SprEmployees_Sheet1.Cells(i, c).Text
                Next
                dtEmployees.Rows.Add(dr)
            End If
        Next
        crForm3ESIC.SetDataSource(dtEmployees)
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm3() Then Exit Sub
            ' The preview title uses the establishment name in capitals, and each click opens a
            ' new viewer.
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.3 Preview For - " & UCase(txtEstName.Text)
            frmPreview.crsReportViewer.ReportSource = crForm3ESIC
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
            If Not PopulateForm3() Then Exit Sub
            ' bytePrintForm is set to Form_3ESIC before frmPrint is shown.
            bytePrintForm = Print_Forms.Form_3ESIC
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
