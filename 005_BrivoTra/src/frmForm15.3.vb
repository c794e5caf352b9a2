' Edits one establishment-level header record and a grid of employee rows, then stores them in the
' "[Form No 5 Basic Info]" and "[Form No 5 Info]" tables. On load, the form copies theme images,
' fills the state and year lists from frmOrganisationIndex and calls LoaddataFromAi to build the
' establishment name and address and the employee pick list. Region codes are read from
' RegionCode.xml in the startup folder. SaveForm15Info either inserts a new header and reads back
' its identity, or updates the header chosen in cboChallanList1, then replaces its detail rows in
' one transaction. The flags blnUpdate and blnNewForm decide whether closing prompts to save and
' whether saving inserts or updates.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO

Partial Public Class frmForm15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prompts only while blnUpdate is set, and clears the flag whatever the answer, so the
    ''' question is asked once per set of pending edits; answering No does not cancel the close.
    ''' </summary>
    Private Sub frmForm15_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            If blnUpdate = True Then
                If MsgBox("Do you want to save the changes for " & txtEstablishmentName.Text & ".", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    SaveForm15Info()

                End If
                blnUpdate = False
            End If

        Catch ex As Exception
            LogError(ex.Message, "cmdClose_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader used across this form is closed here only when it is still open.
            If Not sqlReaderTPForms.IsClosed Then
                sqlReaderTPForms.Close()
            End If


        End Try

    End Sub

    ''' <summary>
    ''' Steps run in this order: theme, state list, year list, establishment data, state selection,
    ''' default values, region codes, and finally the grid editor hook.
    ''' </summary>
    Private Sub frmForm15_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataSet
        Dim fs As FileStream
        Try
            Me.Cursor = Cursors.AppStarting
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnNew.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCreateFile.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            intForm15AssesseeNo = intDeductorAssesseeNo

            ' When state-wise details are on, state names come from column 3 of whichever branch
            ' grid on frmOrganisationIndex is visible. Blank cells are skipped, but repeats are
            ' not, so two branches in one state add the state twice.
            If blnUseStatewisePFandESICDetails = True Then

                If frmOrganisationIndex.sprBranchInfo.Visible = True Then
                    For cntRow = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(cntRow, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(cntRow, 3).Text)
                        End If
                    Next
                Else
                    For cntRow = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(cntRow, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(cntRow, 3).Text)
                        End If
                    Next

                End If

            End If

            cboAY.Items.Clear()
            cboAY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            LoaddataFromAi()
            ' Setting SelectedIndex raises cboState_SelectedIndexChanged; when the list is empty
            ' the handler is called directly, so its work runs in both cases.
            If cboState.Items.Count > 0 Then
                cboState.SelectedIndex = 0
            Else
                cboState_SelectedIndexChanged(sender, e)
            End If

            lblStatus.ForeColor = Color.Red
            mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
            ' cboAY was filled from FinancialYearRange, so reusing the organisation's selected
            ' index picks the matching year, provided both lists keep the same order.
            cboAY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0

            dt = New DataSet
            ' FileMode.Open throws if RegionCode.xml is absent; the Catch then logs the error and
            ' the remaining load steps are skipped.
            fs = New FileStream(Application.StartupPath & "/RegionCode.xml", FileMode.Open)
            dt.Clear()
            dt.ReadXml(fs)
            ' Only the first table read from the XML is bound, and the combo shows its
            ' "Description" column.
            cboRegionOffice.DataSource = dt.Tables(0)
            cboRegionOffice.DisplayMember = "Description"
            fs.Close()

            ' The grid's SubEditorOpening handler is called directly with no event arguments.
            sprEmpInfo_SubEditorOpening(sprEmpInfo, Nothing)

        Catch ex As Exception
            LogError(ex.Message, "frmForm15_Load", True)
        Finally
            Me.Cursor = Cursors.Default
            ' Both flags are cleared after loading, so changes made by code during load do not
            ' count as user edits and closing straight away asks nothing.
            blnUpdate = False
            blnNewForm = False
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try


    End Sub

    Private Sub LoaddataFromAi()
        Try

            ' A VB string compared with Nothing is compared with "", so empty parts are skipped;
            ' for example first "A", middle "" and last "B" give "A B".
            If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
                txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text

                If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                    txtEstablishmentName.Text = txtEstablishmentName.Text & " " & frmOrganisationIndex.txtMiddleName.Text


                End If

                If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                    txtEstablishmentName.Text = txtEstablishmentName.Text & " " & frmOrganisationIndex.txtLastName.Text

                End If

            End If

            Me.Text = "Form 5A For : " & UCase(txtEstablishmentName.Text)

            If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
                txtEstablishmentAddr.Text = frmOrganisationIndex.txtAddress1.Text
                If frmOrganisationIndex.txtAddress2.Text <> Nothing Then
                    txtEstablishmentAddr.Text = txtEstablishmentAddr.Text & "," & frmOrganisationIndex.txtAddress2.Text
                End If

            End If

            ' These parts are joined without checks, so empty values leave a bare ",".
            txtEstablishmentAddr2.Text = frmOrganisationIndex.txtAddress3.Text & "," & frmOrganisationIndex.txtAddress4.Text
            txtEstablishmentAdrr3.Text = frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text


            Dim da As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim DescripCboTypeDesc As New FarPoint.Win.Spread.CellType.MultiColumnComboBoxCellType


            ' Lists the current deductor's employees with no leaving date (NULL, empty, or the
            ' blank mask '  /  /    '). The left join to a distinct subquery attaches a PF account
            ' number and keeps employees who have none.
            StrSql = "Select FirstName + ' ' + MiddleName + ' ' + LastName AS Name ,LeavingDate,FatherName,DOB,JoinDate,Sex,B.PFAccountNo " & _
                     "From [EmployeeInfo] A  " & _
                     "LEFT JOIN (Select Distinct PFAccountNo ,EmployeeID AS PFID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B On A.EmployeeID = B.PFID " & _
                     "Where A.DeductorID=" & intDeductorId.ToString & " And  ( A.LeavingDate IS NULL Or A.LeavingDate = '' or A.LeavingDate = '  /  /    ') " & _
                     "Order By A.FirstName,A.MiddleName,A.LastName"

            da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ds.Clear()
            da.Fill(ds, "EmployeeList")

            ' The query result feeds a multi-column drop-down for grid column 1. ColumnEdit 0
            ' makes the first result column, Name, the value placed in the cell.
            DescripCboTypeDesc.ListWidth = 600
            DescripCboTypeDesc.DataSourceList = ds
            DescripCboTypeDesc.ColumnEdit = 0
            sprEmpInfo_Sheet1.Columns(1).CellType = DescripCboTypeDesc


        Catch ex As Exception
            LogError(ex.Message, "LoaddataFromAi", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub SaveForm15Info()
        Try
            Dim intForm15FormSrNo As Long

            Dim intCntRow As Integer
            Dim NewFormSr() As String
            Me.Cursor = Cursors.WaitCursor

            ' A value of -1 means no header row has been identified, and the detail rows are
            ' written only when this value has changed.
            intForm15FormSrNo = -1

            ' Exit Sub inside Try still runs the Finally block, so the cursor and blnUpdate are
            ' reset here as well.
            If cboChallanList1.SelectedIndex = -1 And blnNewForm = False Then
                MsgBox("Please click 'New' Button to prepare New Form No.5", MsgBoxStyle.Information)
                Exit Sub
            End If

            If blnNewForm = True Then

                ' AY is stored as the first four characters of cboAY's text.
                StrSql = "Insert Into [Form No 5 Basic Info] " & _
                         "(AssesseeNo,AY,Month,EstablishmentName,EstablishmentAddr,CodeNo,GroupCode,VerificationDate,Branch,RegionCode) " & _
                         "Values  " & _
                         "(" & intDeductorAssesseeNo.ToString() & ",'" & SqlText(Microsoft.VisualBasic.Left(cboAY.Text, 4)) & "','" & SqlText(cboMonth.Text) & "','" & SqlText(txtEstablishmentName.Text) & "','" & SqlText(txtEstablishmentAddr.Text) & "','" & SqlText(txtCodeNo.Text) & "','" & SqlText(txtGroupCode.Text) & "','" & SqlText(mskVerificationDate.Text) & "','" & SqlText(txtBranchList.Text) & "','" & SqlText(cboRegionOffice.Text) & "')"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                ' @@Identity returns the last identity value generated on this connection, which
                ' becomes the new header's FormSrNo.
                StrSql = "Select @@Identity"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                intForm15FormSrNo = CLng(sqlCmdTPForms.ExecuteScalar)

            Else
                NewFormSr = New String(3) {}
                ' FormSrNo is the text before the first "-" in the selected list entry, for
                ' example "12 - ..." gives 12. The update leaves AY and Month as they are.
                intForm15FormSrNo = CLng(Split(cboChallanList1.Text, "-")(0).ToString.Trim)
                StrSql = "Update [Form No 5 Basic Info] Set EstablishmentName='" & SqlText(txtEstablishmentName.Text) & "',EstablishmentAddr='" & SqlText(txtEstablishmentAddr.Text) & "',CodeNo='" & SqlText(txtCodeNo.Text) & "',GroupCode='" & SqlText(txtGroupCode.Text) & "', Branch='" & SqlText(txtBranchList.Text) & "',VerificationDate='" & SqlText(mskVerificationDate.Text) & "',RegionCode = '" & SqlText(cboRegionOffice.Text) & "' Where FormSrNo=" & intForm15FormSrNo.ToString & " "
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()


            End If


            If intForm15FormSrNo <> -1 Then

                StrSql = ""

                ' Builds a single script that deletes the form's existing detail rows and then
                ' inserts one row per non-empty grid row, with SrNo counted from 1. When the grid
                ' is empty, StrSql stays "" and nothing runs, so the stored rows are kept.
                If sprEmpInfo_Sheet1.NonEmptyRowCount > 0 Then
                    StrSql = "Delete From [Form No 5 Info] Where FormSrNo=" & intForm15FormSrNo.ToString & ""

                    ' Grid columns 0 to 7 fill AccountNo through Remarks, and columns 8 to 20 fill
                    ' BankAccountNo through MaritalStatus in the listed order. Only the first
                    ' character of column 4 (Sex) is stored.
                    For intCntRow = 0 To sprEmpInfo_Sheet1.NonEmptyRowCount - 1
                        StrSql = StrSql & vbCrLf & "Insert Into [Form No 5 Info] " & _
                        "(AssesseeNo,AY,Month,SrNo,AccountNo,EmployeeName,FatherName,DateOfBirth,Sex,JoiningDate,PeriodOfService,Remarks,FormSrNo,BankAccountNo,BranchName,NameofBank,Address1,Address2,City,District,State,Pin,InterWorker,MobileNo,FatherHusband,MaritalStatus)  " & _
                        "Values " & _
                        "(" & intDeductorAssesseeNo.ToString() & ",'" & SqlText(Microsoft.VisualBasic.Left(cboAY.Text, 4)) & "','" & SqlText(cboMonth.Text) & "'," & _
                        "" & CStr(intCntRow + 1) & ",'" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 0).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 1).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 2).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 3).Text) & "','" & _
                        "" & SqlText(Microsoft.VisualBasic.Left(sprEmpInfo_Sheet1.Cells(intCntRow, 4).Text, 1)) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 5).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 6).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 7).Text) & "'," & _
                        "" & intForm15FormSrNo.ToString & ",'" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 8).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 9).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 10).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 11).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 12).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 13).Text) & "','" & _
                        "" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 14).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 15).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 16).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 17).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 18).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 19).Text) & "','" & SqlText(sprEmpInfo_Sheet1.Cells(intCntRow, 20).Text) & "')"
                    Next
                End If

                If StrSql <> "" Then
                    ' The delete and all the inserts commit together, or are rolled back and
                    ' rethrown to the outer Catch. The header insert or update ran earlier outside
                    ' this transaction, so it stays in place.
                    Dim trnRows As SqlClient.SqlTransaction = cnTpForms.BeginTransaction()
                    Try
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms, trnRows)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                        trnRows.Commit()
                    Catch
                        trnRows.Rollback()
                        Throw
                    End Try
                End If

            End If

            ' Only after a new form is created, the month-change handler is run again for the
            ' current month.
            If blnNewForm = True Then cboMonth_SelectedIndexChanged(cboMonth, Nothing)
            lblStatus.Visible = False
            blnUpdate = False : blnNewForm = False
        Catch ex As Exception
            LogError(ex.Message, "SaveForm15Info", True)

        Finally
            ' Cleared even after a failure or an early exit, so a failed save does not prompt
            ' again when the form closes.
            blnUpdate = False
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default

        End Try
    End Sub

End Class
