' Lets the user fill in one Form-A record per employer, keyed by the shared intDeductorId, and
' store it in the FormA table, preview it, or send it to print. On load the fields are filled from
' the saved row, or cleared and given default place and date values. Save, delete and load all use
' the shared connection cnTpForms, and they close the shared reader sqlReaderTPForms before
' running their own command. Preview and print both build a fresh FormA report object into crFormA
' and then call PopulateFormA, which copies the on-screen values into it. "Fill from master"
' copies values from the open frmOrganisationIndex form.
Imports System.Data.SqlClient
Public Class frmFormA
    ''' <summary>
    ''' Report object that PopulateFormA writes into. Preview and print each replace it with a new
    ''' FormA before populating it, so no values carry over from an earlier run.
    ''' </summary>
    Dim crFormA As FormA
    ''' <summary>
    ''' True only after the insert in SaveFormA has committed. SaveFormA resets it to False at the
    ''' start, so btnSave reloads the record only after a successful save.
    ''' </summary>
    Dim blnFormASaved As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Each click opens a separate preview window on a newly built report. The window title carries
    ''' the current establishment name.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        Dim objPreview As New frmRepPreview

        Me.Cursor = Cursors.WaitCursor
        objPreview.Text = "Form-A Preview - " & txtEstablishmentName.Text

        ' crFormA must be assigned before PopulateFormA runs, because PopulateFormA writes into
        ' whatever crFormA holds at the time of the call.
        crFormA = Nothing
        crFormA = New FormA

        PopulateFormA()
        objPreview.crsReportViewer.ReportSource = crFormA
        objPreview.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the screen values into crFormA. Several controls are merged into one report value
    ''' with comma separators, and a blank part still leaves its separator. For example,
    ''' establishment address parts "12 Main St", "" and "Pune" become "12 Main St, , Pune". Only
    ''' the establishment address parts are trimmed, so the head office and branch parts keep any
    ''' surrounding spaces.
    ''' </summary>
    Private Sub PopulateFormA()
        SetCrText(crFormA, "txtEstablishmentName", txtEstablishmentName.Text)
        SetCrText(crFormA, "txtEstablishmentAddress1", (Trim(txtEstablishmentAddress.Text) & ", " & Trim(txtEstablishmentAddress2.Text) & ", " & Trim(txtEstablishmentAddress3.Text)))
        SetCrText(crFormA, "txtNameAndDesignation", (txtEmployerName.Text & " , " & txtEmployerDesignation.Text))
        SetCrText(crFormA, "txtNoOfPersonsEmployed", txtNoOfPersonsEmployed.Text)
        ' The maximum number of persons and its date share one report value, joined with a comma
        ' and two spaces. For example, "25" and "01/04/2020" become "25 ,  01/04/2020".
        SetCrText(crFormA, "txtMaxNoOfPersons", (txtMaxNoOfPersons.Text & " ,  " & txtEmpPresentDate.Text))
        SetCrText(crFormA, "txtNoOfEmpCoveredByAct", txtNoOfEmpCoveredByAct.Text)
        SetCrText(crFormA, "txtNatureOfIndustry", txtNatureOfIndustry.Text)
        SetCrText(crFormA, "txtWheatherSeasonal", cboWheatherSeasonal.Text)
        SetCrText(crFormA, "txtOpeningDate", txtOpeningDate.Text)
        SetCrText(crFormA, "txtHeadOfficeName", txtHeadOfficeName.Text)
        SetCrText(crFormA, "txtHeadOfficeAddress", (txtHeadOfficeAddress.Text & ", " & txtHeadOfficeAddress2.Text & ", " & txtHeadOfficeAddress3.Text))
        SetCrText(crFormA, "txtNoOfEmployees", txtNoOfEmployees.Text)
        ' Each branch line is its name and address joined by " , ". Three fixed slots are filled,
        ' matching the three rows that btnFillFromMaster reads from the branch grid.
        SetCrText(crFormA, "txtNameAddressBranches1", (txtBranch1Name.Text & " , " & txtBranch1Address.Text))
        SetCrText(crFormA, "txtNameAddressBranches2", (txtBranch2Name.Text & " , " & txtBranch2Address.Text))
        SetCrText(crFormA, "txtNameAddressBranches3", (txtBranch3Name.Text & " , " & txtBranch3Address.Text))
        SetCrText(crFormA, "txtPlace", txtPlace.Text)
        SetCrText(crFormA, "txtDate", txtDate.Text)
        SetCrText(crFormA, "txtCAAddress1", txtCAAddress.Text)
        SetCrText(crFormA, "txtCAAddress2", txtCAAddress2.Text)
        SetCrText(crFormA, "txtCAAddress3", txtCAAddress3.Text)
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres each heading label horizontally by placing its left edge at half the form width
    ''' minus half the label width. For example, a form 800 wide and a label 200 wide give x = 300.
    ''' The vertical offsets 5, 29 and 46 stack the labels one below another.
    ''' </summary>
    Private Sub frmFormA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblSave.Visible = False
        lblHeading.Location = New Point((Me.Width / 2) - (lblHeading.Width / 2), 5)
        Label3.Location = New Point((Me.Width / 2) - (Label3.Width / 2), 29)
        lblSave.Location = New Point((Me.Width / 2) - (lblSave.Width / 2), 46)
        ' When the colour theme is on, the panel and every action button borrow their background
        ' images from controls on frmAttaindenceRegForm.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromMaster.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Default place and date are set before loading. LoadFormA overwrites them when a saved
        ' row exists and resets them to the same defaults when none does.
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
        LoadFormA(intDeductorId)
    End Sub

    ''' <summary>
    ''' The reload after saving shows the values as they now read back from the table and turns on
    ''' the saved label.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveFormA()
        If blnFormASaved Then LoadFormA(intDeductorId)
    End Sub
    ''' <summary>
    ''' Saving replaces the employer's row by deleting every FormA row for intDeductorId and then
    ''' inserting one new row, so each DeductorID keeps a single saved copy. The two commands run
    ''' in one transaction, so if the insert throws, the delete is rolled back and the previous row stays.
    ''' </summary>
    Private Sub SaveFormA()
        ' The delete and the insert are both bound to tran, so they commit or roll back together.
        Dim cmd As SqlCommand
        Dim tran As SqlTransaction = Nothing
        blnFormASaved = False

        Try
            Me.Cursor = Cursors.WaitCursor

            ' BeginTransaction on cnTpForms needs that connection to be open already, and it fails
            ' if another transaction is pending on it.
            tran = cnTpForms.BeginTransaction()
            StrSql = "DELETE FROM dbo.[FormA] WHERE DeductorID=@DeductorID"
            cmd = New SqlCommand(StrSql, cnTpForms, tran)
            cmd.Parameters.AddWithValue("@DeductorID", intDeductorId)
            ' The delete runs through ExecuteReader and closes the reader at once, so no reader
            ' stays open on the connection when the insert runs.
            cmd.ExecuteReader.Close()

            ' Column order and parameter names must stay paired one for one. Every value is bound
            ' as the text of its control, including counts and dates, so any conversion to the
            ' column types happens in SQL Server.
            StrSql = "INSERT INTO [FormA] (Seasonal,HeadOfficeName,HeadOfficeAddress1,HeadOfficeAddress2,HeadOfficeAddress3,NoOfEmpInHeadOffice,CAAddress1,CAAddress2,CAAddress3,MaxNoOfEmp,MaxEmpDate,EmpCoveredByAct,EstablishmentName,EstAddress1,EstAddress2,EstAddress3,EmployerName,EmployerDesignation,NoOfPersonsEmployed,NatureOfIndustry,DateOfOpening,Branch1Name,Branch2Name,Branch3Name,Branch1Address,Branch2Address,Branch3Address,Place,Date,DeductorID)  VALUES (@Seasonal, @HeadOfficeName, @HeadOfficeAddress1, @HeadOfficeAddress2, @HeadOfficeAddress3, @NoOfEmpInHeadOffice, @CAAddress1, @CAAddress2, @CAAddress3, @MaxNoOfEmp, @MaxEmpDate, @EmpCoveredByAct, @EstablishmentName, @EstAddress1, @EstAddress2, @EstAddress3, @EmployerName, @EmployerDesignation, @NoOfPersonsEmployed, @NatureOfIndustry, @DateOfOpening, @Branch1Name, @Branch2Name, @Branch3Name, @Branch1Address, @Branch2Address, @Branch3Address, @Place, @Date, @DeductorID)"
            cmd = New SqlCommand(StrSql, cnTpForms, tran)
            cmd.Parameters.AddWithValue("@Seasonal", cboWheatherSeasonal.Text)
            cmd.Parameters.AddWithValue("@HeadOfficeName", txtHeadOfficeName.Text)
            cmd.Parameters.AddWithValue("@HeadOfficeAddress1", txtHeadOfficeAddress.Text)
            cmd.Parameters.AddWithValue("@HeadOfficeAddress2", txtHeadOfficeAddress2.Text)
            cmd.Parameters.AddWithValue("@HeadOfficeAddress3", txtHeadOfficeAddress3.Text)
            cmd.Parameters.AddWithValue("@NoOfEmpInHeadOffice", txtNoOfEmployees.Text)
            cmd.Parameters.AddWithValue("@CAAddress1", txtCAAddress.Text)
            cmd.Parameters.AddWithValue("@CAAddress2", txtCAAddress2.Text)
            cmd.Parameters.AddWithValue("@CAAddress3", txtCAAddress3.Text)
            cmd.Parameters.AddWithValue("@MaxNoOfEmp", txtMaxNoOfPersons.Text)
            cmd.Parameters.AddWithValue("@MaxEmpDate", txtEmpPresentDate.Text)
            cmd.Parameters.AddWithValue("@EmpCoveredByAct", txtNoOfEmpCoveredByAct.Text)
            cmd.Parameters.AddWithValue("@EstablishmentName", txtEstablishmentName.Text)
            cmd.Parameters.AddWithValue("@EstAddress1", txtEstablishmentAddress.Text)
            cmd.Parameters.AddWithValue("@EstAddress2", txtEstablishmentAddress2.Text)
            cmd.Parameters.AddWithValue("@EstAddress3", txtEstablishmentAddress3.Text)
            cmd.Parameters.AddWithValue("@EmployerName", txtEmployerName.Text)
            cmd.Parameters.AddWithValue("@EmployerDesignation", txtEmployerDesignation.Text)
            cmd.Parameters.AddWithValue("@NoOfPersonsEmployed", txtNoOfPersonsEmployed.Text)
            cmd.Parameters.AddWithValue("@NatureOfIndustry", txtNatureOfIndustry.Text)
            cmd.Parameters.AddWithValue("@DateOfOpening", txtOpeningDate.Text)
            cmd.Parameters.AddWithValue("@Branch1Name", txtBranch1Name.Text)
            cmd.Parameters.AddWithValue("@Branch2Name", txtBranch2Name.Text)
            cmd.Parameters.AddWithValue("@Branch3Name", txtBranch3Name.Text)
            cmd.Parameters.AddWithValue("@Branch1Address", txtBranch1Address.Text)
            cmd.Parameters.AddWithValue("@Branch2Address", txtBranch2Address.Text)
            cmd.Parameters.AddWithValue("@Branch3Address", txtBranch3Address.Text)
            cmd.Parameters.AddWithValue("@Place", txtPlace.Text)
            cmd.Parameters.AddWithValue("@Date", txtDate.Text)
            ' DeductorID is bound here as a string, while the delete above binds the same value as
            ' an integer.
            cmd.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
            cmd.ExecuteNonQuery()
            tran.Commit()
            blnFormASaved = True
            MsgBox("Data Saved", MsgBoxStyle.Information)

        Catch ex As Exception
            ' tran is Nothing when BeginTransaction itself failed. Its Connection becomes Nothing
            ' once the transaction has been committed or rolled back, so a failure after Commit
            ' does not attempt a second rollback.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            MsgBox(ex.ToString)
        Finally
            Me.Cursor = Cursors.Default
            ' Closes the shared reader whether or not the save succeeded, so the next command on
            ' cnTpForms does not find an open reader.
            sqlReaderTPForms.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the FormA row for intDeductorId into the controls, or clears them when no row exists.
    ''' The lookup binds intDeductorId, not the intAssesseeNo argument, so callers get the current
    ''' employer whatever value they pass.
    ''' </summary>
    Private Sub LoadFormA(intAssesseeNo As Integer)
        Try
            StrSql = "SELECT * FROM  [FormA] WHERE DeductorID=@DeductorID"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
            ' A connection without multiple active result sets allows only one open reader, so the
            ' previous shared reader is closed before this one is opened.
            sqlReaderTPForms.Close()
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                ' Every matching row is copied into the same controls, so if more than one row
                ' existed the last one read would win. SaveFormA's delete-then-insert keeps it to
                ' a single row.
                Do While sqlReaderTPForms.Read
                    ' Records which DeductorID was loaded in the shared intFormAAssesseeNo.
                    intFormAAssesseeNo = sqlReaderTPForms.Item("DeductorID")
                    ' Each column maps NULL to an empty string, so a missing value blanks the
                    ' control instead of leaving the previous employer's text in it.
                    cboWheatherSeasonal.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Seasonal")), "", sqlReaderTPForms.Item("Seasonal"))
                    txtHeadOfficeName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HeadOfficeName")), "", sqlReaderTPForms.Item("HeadOfficeName"))
                    txtHeadOfficeAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HeadOfficeAddress1")), "", sqlReaderTPForms.Item("HeadOfficeAddress1"))
                    txtHeadOfficeAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HeadOfficeAddress2")), "", sqlReaderTPForms.Item("HeadOfficeAddress2"))
                    txtHeadOfficeAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HeadOfficeAddress3")), "", sqlReaderTPForms.Item("HeadOfficeAddress3"))
                    txtNoOfEmployees.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoOfEmpInHeadOffice")), "", sqlReaderTPForms.Item("NoOfEmpInHeadOffice"))
                    txtCAAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CAAddress1")), "", sqlReaderTPForms.Item("CAAddress1"))
                    txtCAAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CAAddress2")), "", sqlReaderTPForms.Item("CAAddress2"))
                    txtCAAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CAAddress3")), "", sqlReaderTPForms.Item("CAAddress3"))
                    txtMaxNoOfPersons.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MaxNoOfEmp")), "", sqlReaderTPForms.Item("MaxNoOfEmp"))
                    txtEmpPresentDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("MaxEmpDate")), "", sqlReaderTPForms.Item("MaxEmpDate"))
                    txtNoOfEmpCoveredByAct.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpCoveredByAct")), "", sqlReaderTPForms.Item("EmpCoveredByAct"))
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstablishmentName")), "", sqlReaderTPForms.Item("EstablishmentName"))
                    txtEstablishmentAddress.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress1")), "", sqlReaderTPForms.Item("EstAddress1"))
                    txtEstablishmentAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress2")), "", sqlReaderTPForms.Item("EstAddress2"))
                    txtEstablishmentAddress3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstAddress3")), "", sqlReaderTPForms.Item("EstAddress3"))
                    txtEmployerName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerName")), "", sqlReaderTPForms.Item("EmployerName"))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerDesignation")), "", sqlReaderTPForms.Item("EmployerDesignation"))
                    txtNoOfPersonsEmployed.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoOfPersonsEmployed")), "", sqlReaderTPForms.Item("NoOfPersonsEmployed"))
                    txtNatureOfIndustry.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NatureOfIndustry")), "", sqlReaderTPForms.Item("NatureOfIndustry"))
                    txtOpeningDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateOfOpening")), "", sqlReaderTPForms.Item("DateOfOpening"))

                    txtBranch1Name.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch1Name")), "", sqlReaderTPForms.Item("Branch1Name"))
                    txtBranch2Name.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch2Name")), "", sqlReaderTPForms.Item("Branch2Name"))
                    txtBranch3Name.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch3Name")), "", sqlReaderTPForms.Item("Branch3Name"))
                    txtBranch1Address.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch1Address")), "", sqlReaderTPForms.Item("Branch1Address"))
                    txtBranch2Address.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch2Address")), "", sqlReaderTPForms.Item("Branch2Address"))
                    txtBranch3Address.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch3Address")), "", sqlReaderTPForms.Item("Branch3Address"))
                    txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Place")), "", sqlReaderTPForms.Item("Place"))
                    txtDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Date")), "", sqlReaderTPForms.Item("Date"))

                    ' The saved indicator is shown only when a stored row was found.
                    lblSave.Visible = True
                Loop
            Else
                lblSave.Visible = False
                ' With no saved row, the fields are blanked so no data from another employer stays
                ' on screen.
                ClearFields()
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The reader is closed again here so it is also closed when an exception skipped the
            ' close inside the Try block.
            sqlReaderTPForms.Close()
            txtEstablishmentName.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Blanks every entry control, but resets place and date to the organisation's city and today's
    ''' date in dd/MM/yyyy form rather than leaving them empty.
    ''' </summary>
    Private Sub ClearFields()
        cboWheatherSeasonal.Text = ""
        txtHeadOfficeName.Text = ""
        txtHeadOfficeAddress.Text = ""
        txtHeadOfficeAddress2.Text = ""
        txtHeadOfficeAddress3.Text = ""
        txtNoOfEmployees.Text = ""
        txtCAAddress.Text = ""
        txtCAAddress2.Text = ""
        txtCAAddress3.Text = ""
        txtMaxNoOfPersons.Text = ""
        txtEmpPresentDate.Text = ""
        txtNoOfEmpCoveredByAct.Text = ""
        txtEstablishmentName.Text = ""
        txtEstablishmentAddress.Text = ""
        txtEstablishmentAddress2.Text = ""
        txtEstablishmentAddress3.Text = ""
        txtEmployerName.Text = ""
        txtEmployerDesignation.Text = ""
        txtNoOfPersonsEmployed.Text = ""
        txtNatureOfIndustry.Text = ""
        txtOpeningDate.Text = ""
        txtBranch1Name.Text = ""
        txtBranch2Name.Text = ""
        txtBranch3Name.Text = ""
        txtBranch1Address.Text = ""
        txtBranch2Address.Text = ""
        txtBranch3Address.Text = ""
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Printing builds the report into the shared FormToPrint and resets the shared bytePrintForm
    ''' to Print_Forms.None before frmPrint is shown.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Me.Cursor = Cursors.WaitCursor

        FormToPrint = New FormA
        bytePrintForm = Print_Forms.None

        crFormA = Nothing
        ' crFormA refers to the same report object as FormToPrint, so the values that
        ' PopulateFormA sets are on the object held in FormToPrint.
        crFormA = FormToPrint

        PopulateFormA()
        frmPrint.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces the current entries with values taken from the open frmOrganisationIndex form.
    ''' ClearFields runs first, so any field not copied below ends up blank.
    ''' </summary>
    Private Sub btnFillFromMaster_Click(sender As System.Object, e As System.EventArgs) Handles btnFillFromMaster.Click
        ClearFields()
        ' Name parts are joined with single spaces, so an empty middle name leaves two spaces
        ' between the first and last names.
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstablishmentAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
        txtEstablishmentAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
        txtEstablishmentAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
        txtEmployerName.Text = frmOrganisationIndex.txtFatherName.Text
        txtEmployerDesignation.Text = frmOrganisationIndex.txtDesignation.Text
        ' EmployeeCount runs before intEmpIDCount is read on the next line, and that order must be
        ' kept.
        EmployeeCount()
        txtNoOfPersonsEmployed.Text = intEmpIDCount.ToString
        txtNatureOfIndustry.Text = frmOrganisationIndex.txtFactoryNature.Text
        txtOpeningDate.Text = frmOrganisationIndex.mskDOB.Text

        ' Cells(row, column) reads grid rows 0 to 2, with the branch name in column 0 and the
        ' address in column 1. Branches beyond the third row are not copied.
        txtBranch1Name.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(0, 0).Text
        txtBranch1Address.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(0, 1).Text
        txtBranch2Name.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(1, 0).Text
        txtBranch2Address.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(1, 1).Text
        txtBranch3Name.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(2, 0).Text
        txtBranch3Address.Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(2, 1).Text

        ' The establishment's own name, address and employee count are copied as the head office
        ' details only when its office type is exactly "Head Office". For any other value the head
        ' office fields stay blank after ClearFields.
        If frmOrganisationIndex.cboOfficeType.Text = "Head Office" Then
            txtHeadOfficeName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtHeadOfficeAddress.Text = frmOrganisationIndex.txtAddress1.Text & ", " & frmOrganisationIndex.txtAddress2.Text
            txtHeadOfficeAddress2.Text = frmOrganisationIndex.txtAddress3.Text & ", " & frmOrganisationIndex.txtAddress4.Text
            txtHeadOfficeAddress3.Text = frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text
            txtNoOfEmployees.Text = txtNoOfPersonsEmployed.Text
        End If

        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtDate.Text = Format(Date.Today, "dd/MM/yyyy")

        txtEstablishmentName.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the saved row for intDeductorId straight away, with no confirmation and no
    ''' transaction, and then clears the screen.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[FormA] WHERE DeductorID=@DeductorID"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
        ' The shared reader is closed before this command runs, and the reader the delete returns
        ' is closed straight after, so no reader stays open on the connection.
        sqlReaderTPForms.Close()
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        sqlReaderTPForms.Close()
        ClearFields()
        ' Hiding the saved label matches the now-empty table row for this employer.
        lblSave.Visible = False
        MsgBox("Date Deleted")
        txtEstablishmentName.Focus()
    End Sub
End Class
