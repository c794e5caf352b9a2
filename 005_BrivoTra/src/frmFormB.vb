' Edits, saves, deletes and prints one Form B record per deductor, using a shared connection and
' reader and the current intDeductorId. Load clears the text boxes and then fills them from the
' FormB table. Save replaces the stored row with the text box values and then reloads it. Preview
' and Print build a fresh FormB report, and PopulateFormB copies the text box values into it.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel


Public Class frmFormB

#Region "Variable Declaration "

    ''' <summary>
    ''' Report object that PopulateFormB writes into. Preview and Print each point it at a new FormB
    ''' before calling PopulateFormB, so the report never carries values from an earlier run.
    ''' </summary>
    Dim crFormB As FormB
    ''' <summary>
    ''' Set only by SaveFormB, after the commit succeeds. btnSave_Click reads it to decide whether
    ''' to reload.
    ''' </summary>
    Dim blnFormBSaved As Boolean

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm

    End Sub

#Region "Print/Preview Buttons"

    ''' <summary>
    ''' A new report is made on each click, so text that was edited after an earlier preview appears
    ''' in the new one.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim RptPreview As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor

        RptPreview.Text = "Form-B Preview - " & txtEstablishmentName.Text

        crFormB = Nothing
        crFormB = New FormB

        'assign text in pending form
        PopulateFormB()

        ' The report is filled before it is handed to the viewer, so the viewer shows the filled
        ' values.
        RptPreview.crsReportViewer.ReportSource = crFormB
        RptPreview.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each address is sent as one string: its three parts are trimmed and joined with ", ". For
    ''' example "12 Main St ", "" and "Town" become "12 Main St, , Town".
    ''' </summary>
    Private Sub PopulateFormB()

        SetCrText(crFormB, "txtEstablishmentName", txtEstablishmentName.Text)
        SetCrText(crFormB, "txtEstablishmentAddress", Trim(txtEstablishmentAddress.Text) & ", " & Trim(txtEstablishmentAddress2.Text) & ", " & Trim(txtEstablishmentAddress3.Text))
        SetCrText(crFormB, "txtFrom", txtWithEffectFrom.Text)
        SetCrText(crFormB, "txtNoticeDate", txtNoticeDate.Text)
        SetCrText(crFormB, "txtName", txtName.Text)
        SetCrText(crFormB, "txtAddress", Trim(txtAddress.Text) & ", " & Trim(txtAddress2.Text) & ", " & Trim(txtAddress3.Text))
        SetCrText(crFormB, "txtEmployerName", txtEmployerName.Text)
        SetCrText(crFormB, "txtNatureOfBusiness", txtNatureOfBusiness.Text)
        SetCrText(crFormB, "txtPlace", txtPlace.Text)

        SetCrText(crFormB, "txtDate", txtDate.Text)
        SetCrText(crFormB, "txtCAAddress1", txtCAAddress.Text)
        SetCrText(crFormB, "txtCAAddress2", txtCAAddress2.Text)
        SetCrText(crFormB, "txtCAAddress3", txtCAAddress3.Text)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

    Private Sub frmFormB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres each label across the form: x = form width / 2 - label width / 2. For a form 800
        ' wide and a label 200 wide, x = 300.
        Label2.Location = New Point(CInt(Me.Width / 2 - Label2.Width / 2), 5)
        Label3.Location = New Point(CInt(Me.Width / 2 - Label3.Width / 2), 29)
        lblSave.Location = New Point(CInt(Me.Width / 2 - lblSave.Width / 2), 46)

        ' The theme is applied by copying background images from controls on
        ' frmAttaindenceRegForm.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromMaster.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        ' Clearing first means a deductor with no saved row gets blank fields plus the default
        ' place and date. It also means no values are left over from an earlier deductor.
        ClearFields()
        LoadFormB(intDeductorId)
        txtEstablishmentName.Focus()
    End Sub

    Private Sub LoadFormB(ByVal intAssesseeNo As Integer)
        Try
            ' The query filters on the shared intDeductorId.
            StrSql = "SELECT * FROM  [FormB] WHERE DeductorID=" & intDeductorId.ToString
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The shared reader is closed before the new command runs, because a connection can
            ' have only one open reader at a time.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then

                ' If more than one row matches, each row overwrites the text boxes, so the last
                ' row read is the one shown.
                While sqlReaderTPForms.Read
                    intFormBAssesseeNo = CInt(sqlReaderTPForms.Item("DeductorID"))
                    ' Each NULL column becomes an empty string. Any other value is converted to
                    ' text when it is assigned to the text box.
                    txtWithEffectFrom.Text = IIf(IsDBNull(sqlReaderTPForms("ChangesWithEffectFrom")) = True, "", sqlReaderTPForms("ChangesWithEffectFrom"))
                    txtNoticeDate.Text = IIf(IsDBNull(sqlReaderTPForms("NoticeDate")) = True, "", sqlReaderTPForms("NoticeDate"))
                    txtName.Text = IIf(IsDBNull(sqlReaderTPForms("Name")) = True, "", sqlReaderTPForms("Name"))
                    txtAddress.Text = IIf(IsDBNull(sqlReaderTPForms("Address1")) = True, "", sqlReaderTPForms("Address1"))
                    txtAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("Address2")) = True, "", sqlReaderTPForms("Address2"))
                    txtAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("Address3")) = True, "", sqlReaderTPForms("Address3"))
                    txtCAAddress.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress1")) = True, "", sqlReaderTPForms("CAAddress1"))
                    txtCAAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress2")) = True, "", sqlReaderTPForms("CAAddress2"))
                    txtCAAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("CAAddress3")) = True, "", sqlReaderTPForms("CAAddress3"))
                    txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms("Place")) = True, "", sqlReaderTPForms("Place"))
                    txtDate.Text = IIf(IsDBNull(sqlReaderTPForms("Date")) = True, "", sqlReaderTPForms("Date"))
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress1")) = True, "", sqlReaderTPForms("EstAddress1"))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress2")) = True, "", sqlReaderTPForms("EstAddress2"))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms("EstAddress3")) = True, "", sqlReaderTPForms("EstAddress3"))
                    txtEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerName")) = True, "", sqlReaderTPForms("EmployerName"))
                    txtNatureOfBusiness.Text = IIf(IsDBNull(sqlReaderTPForms("NatureOfBusiness")) = True, "", sqlReaderTPForms("NatureOfBusiness"))
                    ' lblSave marks that a stored row exists for this deductor. Delete and an
                    ' empty result both hide it.
                    lblSave.Visible = True

                End While
            Else
                ClearFields()
                lblSave.Visible = False
            End If

            sqlReaderTPForms.Close()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs again after an error. Closing a reader that is already closed has no effect.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormB()
        ' Reloading after a good save shows the values as they are now stored, and it shows
        ' lblSave.
        If blnFormBSaved Then LoadFormB(intDeductorId)
    End Sub

    Private Sub SaveFormB()
        Dim trSave As SqlClient.SqlTransaction = Nothing
        ' Reset at the start, so a failed save never leaves the flag true from an earlier call.
        blnFormBSaved = False
        Try

                Me.Cursor = Cursors.WaitCursor

                ' One row per DeductorID is kept by deleting before inserting. The two commands
                ' share one transaction, so if the insert fails after the delete, the saved row
                ' is kept.
                trSave = cnTpForms.BeginTransaction()
                StrSql = "DELETE FROM dbo.[FormB] WHERE DeductorID=" & intDeductorId.ToString
                Dim sqlComm As New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlComm.Transaction = trSave
                Dim sqlDelRead As SqlClient.SqlDataReader
                ' The reader from the DELETE is closed at once, so the connection is free for the
                ' INSERT.
                sqlDelRead = sqlComm.ExecuteReader
                sqlDelRead.Close()

                'save
                StrSql = "INSERT INTO [FormB] " & _
                    "(ChangesWithEffectFrom,NoticeDate,Name,Address1,Address2,Address3,CAAddress1,CAAddress2,CAAddress3,Place,Date,EstablishmentName,EstAddress1,EstAddress2,EstAddress3,EmployerName,NatureOfBusiness,DeductorID) " & _
                    " VALUES (@ChangesWithEffectFrom, @NoticeDate, @Name, @Address1, @Address2, @Address3, @CAAddress1, @CAAddress2, @CAAddress3, @Place, @Date, @EstablishmentName, @EstAddress1, @EstAddress2, @EstAddress3, @EmployerName, @NatureOfBusiness, @DeductorID)"
                Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmd.Transaction = trSave
                ' Every value is passed as text from the text boxes, DeductorID included. The
                ' database converts each value to its column type when the INSERT runs.
                cmd.Parameters.AddWithValue("@ChangesWithEffectFrom", txtWithEffectFrom.Text)
                cmd.Parameters.AddWithValue("@NoticeDate", txtNoticeDate.Text)
                cmd.Parameters.AddWithValue("@Name", txtName.Text)
                cmd.Parameters.AddWithValue("@Address1", txtAddress.Text)
                cmd.Parameters.AddWithValue("@Address2", txtAddress2.Text)
                cmd.Parameters.AddWithValue("@Address3", txtAddress3.Text)
                cmd.Parameters.AddWithValue("@CAAddress1", txtCAAddress.Text)
                cmd.Parameters.AddWithValue("@CAAddress2", txtCAAddress2.Text)
                cmd.Parameters.AddWithValue("@CAAddress3", txtCAAddress3.Text)
                cmd.Parameters.AddWithValue("@Place", txtPlace.Text)
                cmd.Parameters.AddWithValue("@Date", txtDate.Text)
                cmd.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
                cmd.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
                cmd.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
                cmd.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
                cmd.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
                cmd.Parameters.AddWithValue("@NatureOfBusiness", txtNatureOfBusiness.Text)
                cmd.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
                cmd.ExecuteNonQuery()
                ' The flag and the message come only after the commit. An error in any earlier
                ' step skips both.
                trSave.Commit()
                blnFormBSaved = True
                MsgBox("Data Saved", MsgBoxStyle.Information)


        Catch ex As Exception
            ' Rollback runs only if a transaction was started and is still tied to a connection.
            ' If BeginTransaction itself failed, trSave is Nothing and no rollback is tried.
            If trSave IsNot Nothing AndAlso trSave.Connection IsNot Nothing Then trSave.Rollback()
            MsgBox(ex.ToString)
        Finally
            Me.Cursor = Cursors.Default
            ' The shared reader is also closed here, just as in LoadFormB.
            sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor
        'assign text in pending form
        FormToPrint = New FormB
        ' Print settings are stored in the shared FormToPrint and bytePrintForm before frmPrint is
        ' shown.
        bytePrintForm = Print_Forms.None
        crFormB = Nothing
        ' crFormB and FormToPrint refer to the same report object. PopulateFormB therefore fills
        ' the report that frmPrint is given.
        crFormB = CType(FormToPrint, FormB)
        PopulateFormB()

        frmPrint.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnFillFromMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.Click

        ' The name parts are joined with single spaces, so an empty middle name leaves two spaces:
        ' "A", "" and "C" give "A  C".
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        txtNatureOfBusiness.Text = frmOrganisationIndex.txtFactoryNature.Text
        ' "dd/MM/yyyy" pads the day and month to two digits. Day 5 of month 3 gives "05/03/"
        ' followed by the four-digit year.
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtEstablishmentName.Focus()

    End Sub

    ''' <summary>
    ''' Not every field is cleared. Place defaults to the organisation's city and Date to today, so
    ''' a new form starts with both filled in.
    ''' </summary>
    Private Sub ClearFields()
        txtWithEffectFrom.Text = ""
        txtNoticeDate.Text = ""
        txtName.Text = ""
        txtAddress.Text = ""
        txtAddress2.Text = ""
        txtAddress3.Text = ""
        txtCAAddress.Text = ""
        txtCAAddress2.Text = ""
        txtCAAddress3.Text = ""
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        txtEstablishmentName.Text = ""
        txtEstablishmentAddress.Text = ""
        txtEstablishmentAddress2.Text = ""
        txtEstablishmentAddress3.Text = ""
        txtEmployerName.Text = ""
        txtNatureOfBusiness.Text = ""

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'delete form is fill
        StrSql = "DELETE FROM dbo.[FormB] WHERE DeductorID=" & intDeductorId.ToString
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms.Close()
        ' The delete runs outside any transaction. The reader is then closed, as in SaveFormB, so
        ' later commands can use the connection.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        ' The form is cleared and lblSave hidden to match a deductor that has no stored row, just
        ' as LoadFormB does when it finds none.
        ClearFields()
        lblSave.Visible = False
        MsgBox("Date Deleted")
        txtEstablishmentName.Focus()
    End Sub
End Class
