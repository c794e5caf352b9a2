' Edits and saves one employee's ESIC Form 1 record: the employer header, the employee's
' particulars, and the nominee and family grids. Loading builds the employee list from the
' database and binds it to cboempName, so each item is a DataRowView whose AssesseeNo column keys
' every table the save writes. Saving replaces the employee's rows in three tables inside one
' transaction on cnTpForms, so either all of the new data lands or none of it does. Email entry is
' checked when the field loses focus, and an optional color theme borrows images from another
' form's controls.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Public Class frmForm1ESIC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A save needs a selected employee. Because Exit Sub inside Try still runs Finally, the wait
    ''' cursor is restored on every path, including the early exit. Errors from the save, including
    ''' ones rethrown after rollback, are passed to Errors.LogError.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Cursor = Cursors.WaitCursor
            If cboempName.SelectedIndex = -1 Then
                Exit Sub
            End If
            SaveForm1ESICInfo()
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnSave_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Saves by replacing rather than updating: for each of the three tables, it deletes the
    ''' employee's rows and then inserts the current screen values, all in the same transaction.
    ''' Saving the same employee twice therefore never duplicates rows.
    ''' </summary>
    Private Sub SaveForm1ESICInfo()
        'Save Form1 Main Info
        Dim Tran As SqlTransaction = cnTpForms.BeginTransaction()
        Try
        ' The selected item is a DataRowView from the table bound in frmForm1ESIC_Load, so its
        ' AssesseeNo column can be read by name.
        StrSql = "DELETE FROM dbo.[FormNo1_ESIC] WHERE AssesseeNo=" & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & ""
        Dim Cmd As New SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.ExecuteScalar()

        ' The first checked box wins, in the order Married, Unmarried, Widower. If none is
        ' checked, the variable keeps the Char default value.
        Dim submarried_status As Char
        If chkMarried.Checked = True Then
            submarried_status = "M"
        ElseIf chkUnmarried.Checked = True Then
            submarried_status = "U"
        ElseIf chkWidower.Checked = True Then
            submarried_status = "W"
        End If

        ' AssesseeNo is joined into the SQL text, while every other column is sent as a parameter.
        StrSql = "INSERT INTO dbo.[FormNo1_ESIC] (Name,FatherName,InsuranceNo,DOB,MaritalStatus, Sex,PresentAdd1,PresentAdd2,PresentPin,BrOffice,PermanentAdd1,PermanentAdd2, PermanentPin,Dispensary,Validity,PrevInsNo,PrevEmployersCode,PrevEmployerName, PrevEmployerAdd1,PrevEmployerEmail,Dated,EmployerCode,AppDate,PresentPhone,PresentEmail,PermanentPhone,PermanentEmail,PrevPin,AssesseeNo) VALUES (@Name,@FatherName,@InsuranceNo,@DOB,@MaritalStatus,@Sex, @PresentAdd1,@PresentAdd2,@PresentPin, @BrOffice,@PermanentAdd1,@PermanentAdd2, @PermanentPin,@Dispensary,@Validity, @PrevInsNo,@PrevEmployersCode,@PrevEmployerName, @PrevEmployerAdd1,@PrevEmployerEmail,@Dated,@EmployerCode, @AppDate,@PresentPhone,@PresentEmail,@PermanentPhone,@PermanentEmail,@PrevPin," & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & ")"
        Cmd = New SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.Parameters.AddWithValue("@Name", cboempName.Text)
        Cmd.Parameters.AddWithValue("@FatherName", txtFatherName.Text)
        Cmd.Parameters.AddWithValue("@InsuranceNo", txtInsuranceNo.Text)
        Cmd.Parameters.AddWithValue("@DOB", mskDOB.Text)
        Cmd.Parameters.AddWithValue("@MaritalStatus", CStr(submarried_status))
        ' Stores the Boolean's string form, "True" when chkMale is checked and "False" otherwise.
        Cmd.Parameters.AddWithValue("@Sex", CStr(IIf(chkMale.Checked = True, True, False)))
        Cmd.Parameters.AddWithValue("@PresentAdd1", txtPresentAdd1.Text)
        Cmd.Parameters.AddWithValue("@PresentAdd2", txtPresentAdd2.Text)
        Cmd.Parameters.AddWithValue("@PresentPin", txtPresentPin.Text)
        Cmd.Parameters.AddWithValue("@BrOffice", txtBrOffice.Text)
        Cmd.Parameters.AddWithValue("@PermanentAdd1", txtPermanentAdd1.Text)
        Cmd.Parameters.AddWithValue("@PermanentAdd2", txtPermanentAdd2.Text)
        Cmd.Parameters.AddWithValue("@PermanentPin", txtPermanentPin.Text)
        Cmd.Parameters.AddWithValue("@Dispensary", txtDispensary.Text)
        Cmd.Parameters.AddWithValue("@Validity", txtValidity.Text)
        Cmd.Parameters.AddWithValue("@PrevInsNo", txtPrevInsNo.Text)
        Cmd.Parameters.AddWithValue("@PrevEmployersCode", txtPrevEmployerCode.Text)
        Cmd.Parameters.AddWithValue("@PrevEmployerName", txtPrevEmployerName.Text)
        Cmd.Parameters.AddWithValue("@PrevEmployerAdd1", txtPrevEmployerAdd1.Text)
        Cmd.Parameters.AddWithValue("@PrevEmployerEmail", txtEmail.Text)
        Cmd.Parameters.AddWithValue("@Dated", mskDated.Text)
        Cmd.Parameters.AddWithValue("@EmployerCode", txtEmployerCode.Text)
        Cmd.Parameters.AddWithValue("@AppDate", mskApptDate.Text)
        Cmd.Parameters.AddWithValue("@PresentPhone", txtPresentPhone.Text)
        Cmd.Parameters.AddWithValue("@PresentEmail", txtPresentEmail.Text)
        Cmd.Parameters.AddWithValue("@PermanentPhone", txtPermanentPhone.Text)
        Cmd.Parameters.AddWithValue("@PermanentEmail", txtPermanentEmail.Text)
        Cmd.Parameters.AddWithValue("@PrevPin", txtPrevPin.Text)
        Cmd.ExecuteScalar()

        StrSql = "DELETE FROM dbo.[FormNo1_ESIC_NomineeDetails] WHERE AssesseeNo=" & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & " "
        Cmd = New SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.ExecuteScalar()
        StrSql = ""
        ' One fresh command collects an INSERT for each grid row, so all nominee rows go to the
        ' server in a single batch. Parameter names carry the row index so they stay unique; row
        ' 2, for example, uses @Name2, @Relationship2 and @Address2.
        Cmd = New SqlCommand()
        ' When the grid has no non-empty rows, the loop does not run and StrSql stays empty. The
        ' batch is then skipped, which leaves the employee with no nominee rows after the delete.
        For i As Integer = 0 To sprNomineeDetails_Sheet1.NonEmptyRowCount - 1
            StrSql &= vbNewLine & "INSERT INTO dbo.[FormNo1_ESIC_NomineeDetails] (Name,Relationship,Address,AssesseeNo) VALUES (@Name" & i & ",@Relationship" & i & ", @Address" & i & "," & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & ")"
            ' Appending "" turns a Nothing cell text into an empty string, so every parameter has
            ' a value.
            Cmd.Parameters.AddWithValue("@Name" & i, sprNomineeDetails_Sheet1.Cells(i, 0).Text & "")
            Cmd.Parameters.AddWithValue("@Relationship" & i, sprNomineeDetails_Sheet1.Cells(i, 1).Text & "")
            Cmd.Parameters.AddWithValue("@Address" & i, sprNomineeDetails_Sheet1.Cells(i, 2).Text & "")
        Next
        If StrSql <> "" Then
            ' A parameterless command has no connection or transaction, so both are attached here.
            ' Running it on cnTpForms without Tran would fail while the transaction is open.
            Cmd.CommandText = StrSql
            Cmd.Connection = cnTpForms
            Cmd.Transaction = Tran
            Cmd.ExecuteScalar()
        End If

        StrSql = "DELETE FROM dbo.[FormNo1_ESIC_FamilyDetails] WHERE AssesseeNo=" & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & " "
        Cmd = New SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.ExecuteScalar()
        StrSql = ""
        Cmd = New SqlCommand()
        For i As Integer = 0 To sprFamilyParticulars_Sheet1.NonEmptyRowCount - 1
            ' Family rows with a blank first column are skipped, but names still use the grid
            ' index, so numbers can have gaps. With row 1 blank, for example, the batch uses
            ' @Name0 and @Name2.
            If sprFamilyParticulars_Sheet1.Cells(i, 0).Text <> "" Then
                StrSql &= vbNewLine & "INSERT INTO dbo.[FormNo1_ESIC_FamilyDetails] (Name,DOB,RelationShip,ResidingWith,Town,State,AssesseeNo) VALUES (@Name" & i & ",@DOB" & i & ", @RelationShip" & i & ",@ResidingWith" & i & ", @Town" & i & ",@State" & i & "," & cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString & ")"
                Cmd.Parameters.AddWithValue("@Name" & i, sprFamilyParticulars_Sheet1.Cells(i, 0).Text & "")
                Cmd.Parameters.AddWithValue("@DOB" & i, sprFamilyParticulars_Sheet1.Cells(i, 1).Text & "")
                Cmd.Parameters.AddWithValue("@RelationShip" & i, sprFamilyParticulars_Sheet1.Cells(i, 2).Text & "")
                Cmd.Parameters.AddWithValue("@ResidingWith" & i, sprFamilyParticulars_Sheet1.Cells(i, 3).Text & "")
                ' Column 4 is not read; Town comes from column 5 and State from column 6.
                Cmd.Parameters.AddWithValue("@Town" & i, sprFamilyParticulars_Sheet1.Cells(i, 5).Text & "")
                Cmd.Parameters.AddWithValue("@State" & i, sprFamilyParticulars_Sheet1.Cells(i, 6).Text & "")
            End If
        Next
        If StrSql <> "" Then
            Cmd.CommandText = StrSql
            Cmd.Connection = cnTpForms
            Cmd.Transaction = Tran
            Cmd.ExecuteScalar()
        End If
        ' Commits only after every delete and insert for all three tables has run.
        Tran.Commit()
        Catch
            Tran.Rollback()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Opens as a child window of the main form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub
    Public Function IsValidEmail(ByVal email As String) As Boolean
        Dim expression As String
        expression = "^[-a-zA-Z0-9][-.a-zA-Z_a-zA-Z0-9]*@" & _
                     "[-.a-zA-Z0-9]+(\.[-.a-zA-Z0-9]+)*\." & _
                     "(com|edu|info|gov|int|mil|net|org|biz|name|museum|coop|aero|pro|tv|in| [a-zA-Z]{2})$"
        Dim reg As Regex
        ' IgnorePatternWhitespace drops the space inside the last alternative, so it reads as
        ' [a-zA-Z]{2}.
        reg = New Regex(expression, RegexOptions.IgnorePatternWhitespace)
        Dim IsValid As Boolean = False

        If String.IsNullOrEmpty(email) Then
            IsValid = False
        Else
            IsValid = reg.IsMatch(email)
        End If
        Return IsValid
    End Function
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub
    Private Sub txtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Enter
    End Sub
    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
        ' Runs on every focus loss. A field left empty also gets the warning, because IsValidEmail
        ' returns False for empty text.
        If IsValidEmail(txtEmail.Text) = False Then
            MessageBox.Show("Email Address is not valid", "Invalid Email", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If

    End Sub

    ''' <summary>
    ''' Order matters here. The theme is applied first, the employer fields are then copied from the
    ''' organisation form, the employee list is queried and bound, and finally the saved form data
    ''' is loaded. Any failure is logged, and the form stays open.
    ''' </summary>
    Private Sub frmForm1ESIC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            FormSettings()
            ' Parts are joined with single spaces, so an empty middle name leaves a double space.
            txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text
            txtEmployerAdd1.Text = frmOrganisationIndex.txtAddress1.Text + " " + frmOrganisationIndex.txtAddress2.Text + " " + frmOrganisationIndex.txtAddress3.Text
            txtEmployerAdd2.Text = frmOrganisationIndex.txtAddress4.Text + " " + frmOrganisationIndex.cboCity.Text + "," + frmOrganisationIndex.cboState.Text

            Dim sqlAdap As New SqlDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable

            ' The LEFT JOIN keeps employees with no ESIC details for this deductor; for those
            ' rows, EID and ESICID come back null. Rows are limited to intDeductorId and sorted by
            ' the combined Name.
            StrSql = "Select EmployeeId,AssesseeNo,FirstName+' '+MiddleName+' '+LastName As Name," & _
                        "FatherName,DOB,Sex,Sex, " & _
                        "Address1,Address2,Address3,City,District,State,PINCode,PhoneNo,EMail,Branch," & _
                        "B.* From [EmployeeInfo] LEFT JOIN  " & _
                        "(select EmployeeID AS EID,ESICID From [Employee ESIC Details] " & _
                        "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B"

            StrSql = StrSql & " On  EmployeeID=B.EID Where DeductorId=" & intDeductorId.ToString & " Order By Name"

            sqlAdap = New SqlDataAdapter(StrSql, cnTpForms)
            sqlAdap.Fill(ds, "EmpList")
            dt = ds.Tables(0)
            ' Binding the DataTable is what makes each combo item a row that SaveForm1ESICInfo can
            ' index by column name.
            cboempName.DataSource = dt
            cboempName.DisplayMember = dt.Columns("Name").ColumnName
            ' Runs only after cboempName is bound, so the employee list is in place when the
            ' form's saved data is loaded.
            LoadForm1ESICInfo()

        Catch ex As Exception
            Errors.LogError(ex.Message, "frmForm1ESIC_Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' When blnApplyColorTheme is set, the panel and the five buttons take their background images
    ''' from controls on frmAttaindenceRegForm. The buttons get the same BlueViolet on GhostWhite
    ''' colors. When the flag is off, the designer's appearance is kept.
    ''' </summary>
    Private Sub FormSettings()
        If blnApplyColorTheme Then
            Me.Panel2.BackColor = System.Drawing.Color.BlueViolet
            Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
            Me.btnSave.BackColor = System.Drawing.Color.GhostWhite

            Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
            Me.btnDelete.BackColor = System.Drawing.Color.GhostWhite

            Me.cmdbulkPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.cmdbulkPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

            Me.cmdbulkPrint.ForeColor = System.Drawing.Color.BlueViolet
            Me.cmdbulkPrint.BackColor = System.Drawing.Color.GhostWhite

            Me.btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnPreview.ForeColor = System.Drawing.Color.BlueViolet
            Me.btnPreview.BackColor = System.Drawing.Color.GhostWhite

            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
            Me.btnClose.BackColor = System.Drawing.Color.GhostWhite
        End If
    End Sub

End Class
