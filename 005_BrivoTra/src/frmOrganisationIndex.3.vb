' Saves the organisation record edited on this form to SQL Server, then rewrites the tables that
' depend on it. SaveDeductorInfo first updates or inserts the [DeductorInfo] row. It binds the
' form's text fields through AddDeductorInfoParameters. Then, guided by the office type and the
' form's change flags, it deletes and re-inserts branch, bank and working-location rows taken from
' the spreadsheet sheets. A deductor flagged as new with a non-blank branch name also receives a
' default shift, rotation pattern and rotation detail row. All statements share the form's
' connection, command object, reader and SQL string, and each step calls CheckDatabaseConnection
' before it creates its command.
Imports System.Data.SqlClient
Imports TaxProCommon.Common
Imports FarPoint.Win.Spread

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    'Checks whether Branch Details in Spreadsheet are changed or Not
    'Checks whether Bank Details in Spreadsheet are changed or Not
    'Checks whether Working Location Changed or Not

    Private Sub AddDeductorInfoParameters(ByVal cmd As SqlCommand)
        ' Binds every named placeholder that both the UPDATE and the INSERT of [DeductorInfo] use.
        ' A placeholder added to either statement needs a matching parameter here, or the server
        ' rejects the command for an undeclared variable. Parameters bind by name, so their order
        ' here does not matter. AddWithValue infers each type from a .Text string, so every value,
        ' including the masked date of birth, reaches the server as a string and is converted
        ' there.
        cmd.Parameters.AddWithValue("@PAN", txtPAN.Text)
        cmd.Parameters.AddWithValue("@DecuctorStatus", cboStatus.Text)
        cmd.Parameters.AddWithValue("@ResStatus", cboResStatus.Text)
        cmd.Parameters.AddWithValue("@FirstName", txtFirstName.Text)
        cmd.Parameters.AddWithValue("@MiddleName", txtMiddleName.Text)
        cmd.Parameters.AddWithValue("@LastName", txtLastName.Text)
        ' The pairing stands as written: @AuthPersonName takes txtFatherName and @FatherName takes
        ' txtPRFatherName.
        cmd.Parameters.AddWithValue("@AuthPersonName", txtFatherName.Text)
        cmd.Parameters.AddWithValue("@FatherName", txtPRFatherName.Text)
        cmd.Parameters.AddWithValue("@Designation", txtDesignation.Text)
        cmd.Parameters.AddWithValue("@Address1", txtAddress1.Text)
        cmd.Parameters.AddWithValue("@Address2", txtAddress2.Text)
        cmd.Parameters.AddWithValue("@Address3", txtAddress3.Text)
        cmd.Parameters.AddWithValue("@Address4", txtAddress4.Text)
        cmd.Parameters.AddWithValue("@City", cboCity.Text)
        cmd.Parameters.AddWithValue("@District", txtDistrict.Text)
        cmd.Parameters.AddWithValue("@State", cboState.Text)
        cmd.Parameters.AddWithValue("@PIN", txtPIN.Text)
        cmd.Parameters.AddWithValue("@StdCode", txtSTDCode.Text)
        cmd.Parameters.AddWithValue("@PhoneNo", txtPhone.Text)
        cmd.Parameters.AddWithValue("@CellNo", txtCellNo.Text)
        cmd.Parameters.AddWithValue("@Email", txtEmail.Text)
        cmd.Parameters.AddWithValue("@DOB", mskDOB.Text)
        cmd.Parameters.AddWithValue("@Sex", cboSex.Text)
        cmd.Parameters.AddWithValue("@TDSCircle", cboWard.Text)
        cmd.Parameters.AddWithValue("@TAN", txtTAN.Text)
        cmd.Parameters.AddWithValue("@Group", cboAssesseeGroup.Text)
        cmd.Parameters.AddWithValue("@HeadOfficeName", cboHeadOfficeList.Text)
        cmd.Parameters.AddWithValue("@DeductorCode", txtOrganisationCode.Text)
        cmd.Parameters.AddWithValue("@NatureOfWork", txtFactoryNature.Text)
        cmd.Parameters.AddWithValue("@TANRegNo", txtTANRegNo.Text)
        cmd.Parameters.AddWithValue("@PFLogin", txtPFLogin.Text)
        cmd.Parameters.AddWithValue("@PFPassword", txtPFPassword.Text)
        cmd.Parameters.AddWithValue("@ESICLogin", txtESICLogin.Text)
        cmd.Parameters.AddWithValue("@ESICPassword", txtESICPassword.Text)
    End Sub

    ''' <summary>
    ''' Each dependent section is written only when its change flag is set. The [DeductorInfo]
    ''' insert and its link row are the exception: they run whenever no stored row matches. Any
    ''' runtime error jumps to L1, which logs it and resumes at L0. Statements that already ran stay
    ''' applied, and the change flags stay set, so the next save writes those sections again.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        'Saves Deductor Info

        On Error GoTo L1


        ' Replaced after each adapter is filled, because SqlCommandBuilder derives its insert
        ' command from that adapter's SELECT.
        Dim cb As New SqlCommandBuilder

        Dim da As New SqlDataAdapter
        ' Bank details get their own adapter and dataset, so Tables(0) in that block means the
        ' bank table and not the branch table filled into ds.
        Dim dabank As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dsBank As New DataSet

        Dim dr As DataRow
        Dim i As Integer = 0
        ' Names the branch used by the default shift rows. It stays Nothing when office type 0 or
        ' 1 has no branch changes, and Trim(Nothing) then yields "", which skips that setup.
        Dim StrBranchName As String

        ' The existence check is keyed on both DeductorId and AssesseeNo. ExecuteScalar returns
        ' Nothing when no row matches, and that selects the insert path.
        StrSql = "Select DeductorId From [DeductorInfo] Where DeductorId=" & intDeductorId.ToString & " And AssesseeNo=" & intDeductorAssesseeNo.ToString & " "
        CheckDatabaseConnection()

        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        If sqlCmdTPForms.ExecuteScalar IsNot Nothing Then
            ' Closes the shared reader before more commands run on the same connection, since an
            ' open reader blocks other commands there.
            sqlReaderTPForms.Close()
            ' An existing record is rewritten only when blnDeductorDetailChanged is set. Otherwise
            ' the row is left as it is and the save goes on to the dependent tables.
            If blnDeductorDetailChanged = True Then


                ' Text values go through parameters, while combo indexes, the head office number
                ' and checkbox states are concatenated as integers. OURA is inverted from its
                ' checkbox: a checked chkUnregisteredFirm writes 0 and unchecked writes 1.
                ' EligibleForPMGKY writes 1 when checked. The WHERE clause uses DeductorId alone,
                ' unlike the existence check, which also used AssesseeNo.
                StrSql = "Update  [DeductorInfo]" _
                     & " Set PAN=@PAN,DecuctorStatus=@DecuctorStatus" _
                     & ",ResStatus=@ResStatus" _
                     & ",FirstName=@FirstName, MiddleName=@MiddleName" _
                     & ",LastName=@LastName" _
                     & ",AuthPersonName=@AuthPersonName" _
                     & ",FatherName=@FatherName" _
                     & ",Designation=@Designation" _
                     & ", Address1=@Address1" _
                     & ",Address2=@Address2" _
                     & ",Address3=@Address3" _
                     & ",Address4=@Address4" _
                     & ",City=@City" _
                     & ",District=@District" _
                     & ", State=@State" _
                     & ",PIN=@PIN" _
                     & ",StdCode=@StdCode" _
                     & ",PhoneNo=@PhoneNo" _
                     & ",CellNo=@CellNo" _
                     & ",Email=@Email" _
                     & ",DOB=@DOB" _
                     & ",Sex=@Sex" _
                     & ", TDSCircle=@TDSCircle" _
                     & ",TAN=@TAN" _
                     & ",[Group]=@Group" _
                     & ",OfficeStatus=" & cboOfficeType.SelectedIndex.ToString _
                     & ",UnderHeadOffice=" & intHeadOfficeName.ToString _
                     & ",HeadOfficeName=@HeadOfficeName" _
                     & ",DeductorType=" & cbodeductorType.SelectedIndex.ToString _
                     & ", DeductorCode=@DeductorCode" _
                     & ",NatureOfWork=@NatureOfWork" _
                     & ",OURA=" & IIf(chkUnregisteredFirm.Checked, 0, 1).ToString _
                     & ", TANRegNo=@TANRegNo" _
                     & ",  PFLogin = @PFLogin" _
                     & ", PFPassword =@PFPassword" _
                     & "," _
                     & " ESICLogin = @ESICLogin" _
                     & ", ESICPassword = @ESICPassword" _
                     & ", EligibleForPMGKY = " & IIf(chkEligibleForPMGKY.Checked, 1, 0).ToString _
                     & " Where DeductorId=" & intDeductorId.ToString

                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    ' Parameters are attached once the command holds the final statement text.
                    AddDeductorInfoParameters(sqlCmdTPForms)

                    sqlCmdTPForms.ExecuteNonQuery()


                End If


            Else
                sqlReaderTPForms.Close()
                ' New rows take their keys from intDeductorId and intDeductorAssesseeNo, so both
                ' must be assigned before saving. The column list and the value list must stay the
                ' same length and in the same order.
                StrSql = "Insert Into [DeductorInfo] (DeductorId,AssesseeNo,PAN,DecuctorStatus,ResStatus," _
                       & "FirstName,MiddleName,LastName,AuthPersonName,FatherName,Designation," _
                       & "Address1,Address2,Address3,Address4,City,District,State,PIN,StdCode," _
                       & "PhoneNo,CellNo,Email,DOB,Sex,TDSCircle,TAN,[Group],OfficeStatus,UnderHeadOffice," _
                       & "HeadOfficeName,DeductorType,DeductorCode," _
                       & "NatureOfWork,OURA,TANRegNo,PFLogin,PFPassword,ESICLogin,ESICPassword,EligibleForPMGKY) Values (" & intDeductorId.ToString _
                       & "," & intDeductorAssesseeNo.ToString _
                       & ",@PAN" _
                       & ",@DecuctorStatus" _
                       & ",@ResStatus" _
                       & ",@FirstName" _
                       & ", @MiddleName" _
                       & ",@LastName" _
                       & ",@AuthPersonName" _
                       & ",@FatherName" _
                       & ",@Designation" _
                       & ", @Address1" _
                       & ",@Address2" _
                       & ",@Address3" _
                       & ",@Address4" _
                       & ",@City" _
                       & ",@District" _
                       & ",@State" _
                       & ",@PIN" _
                       & ",@StdCode" _
                       & ",@PhoneNo" _
                       & ",@CellNo" _
                       & ",@Email" _
                       & ",@DOB" _
                       & ",@Sex" _
                       & ",@TDSCircle" _
                       & ",@TAN" _
                       & ",@Group" _
                       & "," & cboOfficeType.SelectedIndex.ToString _
                       & "," & intHeadOfficeName.ToString _
                       & ",@HeadOfficeName" _
                       & "," & cbodeductorType.SelectedIndex.ToString _
                       & ",@DeductorCode" _
                       & ",@NatureOfWork" _
                       & "," & IIf(chkUnregisteredFirm.Checked, 0, 1).ToString _
                       & ",@TANRegNo" _
                       & ",@PFLogin" _
                       & ",@PFPassword" _
                       & ",@ESICLogin" _
                       & ",@ESICPassword" _
                       & "," & IIf(chkEligibleForPMGKY.Checked, 1, 0).ToString _
                       & ")"

                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                AddDeductorInfoParameters(sqlCmdTPForms)

                sqlCmdTPForms.ExecuteNonQuery()

                StrSql = Nothing
                sqlCmdTPForms = Nothing
                ' Links the assessee number to the new deductor id. This row is written only on
                ' the insert path, never when an existing record is updated.
                StrSql = "Insert Into [AssesseeLinkTable] (AssesseeNo,DeductorId) Values (" & intDeductorAssesseeNo.ToString & "," & intDeductorId.ToString & ")"

                CheckDatabaseConnection()

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.ExecuteNonQuery()

                StrSql = Nothing
                sqlCmdTPForms = Nothing

                ' The PMGKY flag is refreshed from the checkbox only when a record is inserted. An
                ' update writes the column but leaves blnOrgEligibleForPMGKY unchanged.
                If chkEligibleForPMGKY.Checked = True Then
                    blnOrgEligibleForPMGKY = True
                Else
                    blnOrgEligibleForPMGKY = False
                End If
            End If
            ' A typed city that is not in the drop-down is added so it can be picked later.
            ' Items.Contains compares the exact string, so "Pune" and "pune" would both be added.
            If cboCity.Text <> "" AndAlso Not cboCity.Items.Contains(cboCity.Text) Then
                cboCity.Items.Add(cboCity.Text)
            End If
            ' The same rule applies to the ward list, and blank text is never added.
            If cboWard.Text <> "" AndAlso Not cboWard.Items.Contains(cboWard.Text) Then
                cboWard.Items.Add(cboWard.Text)
            End If

        Dim strUpdation As String = ""
        ' The office type index picks the branch table to rewrite: 0 uses [Employee Branch Info]
        ' and 1 uses [Deductor Sub Branch List]. Any other index, including -1 when nothing is
        ' selected, touches no branch table and names the branch "StandAlone".
        Select Case cboOfficeType.SelectedIndex
            Case 0
                ' Replaces the whole set. All rows for this assessee are deleted, so the following
                ' SELECT returns an empty table that only supplies the schema for the new rows.
                If blnBranchDetailsChanged Then
                    'Delete All Records And Insert Fresh
                    StrSql = "Delete From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)

                    sqlCmdTPForms.ExecuteNonQuery()

                    StrSql = "Select * From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""

                    CheckDatabaseConnection()
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    da.Fill(ds, "BranchDetails")
                    ' Visits rows 0 to NonEmptyRowCount minus 1. Rows whose branch name is blank
                    ' after trimming are skipped. The others map spreadsheet columns 0 to 15 onto
                    ' the table columns in the order shown.
                    For i = 0 To sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Trim(sprBranchInfo_Sheet1.Cells(i, 0).Text) <> "" Then
                            dr = ds.Tables(0).NewRow()
                            dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                            dr("BranchName") = sprBranchInfo_Sheet1.Cells(i, 0).Text
                            dr("Location") = sprBranchInfo_Sheet1.Cells(i, 1).Text
                            dr("BranchCode") = sprBranchInfo_Sheet1.Cells(i, 2).Text
                            dr("State") = sprBranchInfo_Sheet1.Cells(i, 3).Text
                            dr("RespPersonName") = sprBranchInfo_Sheet1.Cells(i, 4).Text
                            dr("Designation") = sprBranchInfo_Sheet1.Cells(i, 5).Text
                            dr("FlatNo") = sprBranchInfo_Sheet1.Cells(i, 6).Text
                            dr("BuildningName") = sprBranchInfo_Sheet1.Cells(i, 7).Text
                            dr("Road") = sprBranchInfo_Sheet1.Cells(i, 8).Text
                            dr("Area") = sprBranchInfo_Sheet1.Cells(i, 9).Text
                            dr("Town") = sprBranchInfo_Sheet1.Cells(i, 10).Text
                            dr("PIN") = sprBranchInfo_Sheet1.Cells(i, 11).Text
                            dr("Std") = sprBranchInfo_Sheet1.Cells(i, 12).Text
                            dr("PhoneNo") = sprBranchInfo_Sheet1.Cells(i, 13).Text
                            dr("Email") = sprBranchInfo_Sheet1.Cells(i, 14).Text
                            dr("BranchState") = sprBranchInfo_Sheet1.Cells(i, 15).Text

                            ds.Tables(0).Rows.Add(dr)
                        End If
                    Next

                    ' The builder generates the insert command from the adapter's SELECT, and
                    ' Update sends one insert for each row added above.
                    cb = New SqlCommandBuilder(da)
                    da.Update(ds, "BranchDetails")

                    ' Takes the name from the first spreadsheet row even if that row was skipped
                    ' above as blank. A blank name here prevents the default shift setup later.
                    StrBranchName = sprBranchInfo_Sheet1.Cells(0, 0).Text
                End If
            ' Unlike office type 0, this case inserts every row up to NonEmptyRowCount, blank
            ' branch names included.
            Case 1
                If blnBranchDetailsChanged Then
                    StrSql = "Delete From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.ExecuteNonQuery()

                    StrSql = "Select * From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    CheckDatabaseConnection()
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    da.Fill(ds, "BranchDetails")
                    For i = 0 To sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        dr = ds.Tables(0).NewRow()
                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("BranchName") = sprSubBranchDetails_Sheet1.Cells(i, 0).Text
                        dr("BranchLocation") = sprSubBranchDetails_Sheet1.Cells(i, 1).Text
                        dr("SubBranchCode") = sprSubBranchDetails_Sheet1.Cells(i, 2).Text
                        dr("State") = sprSubBranchDetails_Sheet1.Cells(i, 3).Text
                        dr("ResponsiblePerson") = sprSubBranchDetails_Sheet1.Cells(i, 4).Text
                        dr("Address") = sprSubBranchDetails_Sheet1.Cells(i, 5).Text
                        ds.Tables(0).Rows.Add(dr)
                    Next
                    ' Same pattern as office type 0: the builder turns each added sub-branch row
                    ' into an insert.
                    cb = New SqlCommandBuilder(da)
                    da.Update(ds, "BranchDetails")
                    ' The branch name again comes from the first row of the sheet, blank or not.
                    StrBranchName = sprSubBranchDetails_Sheet1.Cells(0, 0).Text
                    If strUpdation <> "" Then
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlCommand(strUpdation, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                End If
            Case Else
                StrBranchName = "StandAlone"

        End Select
            ' Bank rows are replaced the same way, but this block is keyed on AssesseeNo rather
            ' than DeductorAssesseeNo and runs whatever the office type.
            If blnBankDetailsChanged = True Then
                StrSql = "Delete From [DeductorBankDetails] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)

                sqlCmdTPForms.ExecuteNonQuery()

                StrSql = "Select * From [DeductorBankDetails] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & ""

                CheckDatabaseConnection()
                dabank = New SqlDataAdapter(StrSql, cnTpForms)
                dabank.Fill(dsBank, "BankDetails")
                ' The sheet's column order differs from the table's: account type sits in column
                ' 2, BSR code in 3, MICR in 4, ECS in 5 and account number in 6.
                For i = 0 To sprBank_Sheet1.NonEmptyRowCount - 1
                    dr = dsBank.Tables(0).NewRow()
                    dr("AssesseeNo") = intDeductorAssesseeNo
                    dr("BankName") = sprBank_Sheet1.Cells(i, 0).Text
                    dr("BranchName") = sprBank_Sheet1.Cells(i, 1).Text
                    dr("BSRCode") = sprBank_Sheet1.Cells(i, 3).Text
                    dr("MICRCode") = sprBank_Sheet1.Cells(i, 4).Text
                    dr("ECS") = sprBank_Sheet1.Cells(i, 5).Text
                    dr("AccType") = sprBank_Sheet1.Cells(i, 2).Text
                    dr("AccountNo") = sprBank_Sheet1.Cells(i, 6).Text
                    dsBank.Tables(0).Rows.Add(dr)
                Next
                ' A builder of its own, tied to the bank adapter, produces the bank inserts.
                Dim cb1 As New SqlCommandBuilder(dabank)
                dabank.Update(dsBank, "BankDetails")

            End If
            ' Working locations go in one batch: the delete, then one parameterised insert per
            ' spreadsheet row, all sent by a single ExecuteNonQuery.
            If blnWorkingLocationChanged = True Then
                StrSql = "Delete From [Organisation Working Units] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                For i = 0 To sprWorkingLocation_Sheet1.NonEmptyRowCount - 1
                    ' Placeholders are numbered by row, so two rows give @Unit0, @UnitDescrption0,
                    ' @Unit1 and @UnitDescrption1. With no rows, only the delete runs and this
                    ' assessee's units are emptied.
                    StrSql = StrSql & vbCrLf & "Insert Into [Organisation Working Units] (DeductorAssesseeNo,WorkingLocationOrUnit,UnitDescrption) Values " & " (" & intDeductorAssesseeNo.ToString & ",@Unit" & i.ToString & ",@UnitDescrption" & i.ToString & ")"
                Next
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' Must cover the same row count as the loop that built the SQL, so every numbered
                ' placeholder gets a value. If(..., "") sends an empty string when a cell's Text
                ' is Nothing.
                For i = 0 To sprWorkingLocation_Sheet1.NonEmptyRowCount - 1
                    sqlCmdTPForms.Parameters.AddWithValue("@Unit" & i.ToString, If(sprWorkingLocation_Sheet1.Cells(i, 0).Text, ""))
                    sqlCmdTPForms.Parameters.AddWithValue("@UnitDescrption" & i.ToString, If(sprWorkingLocation_Sheet1.Cells(i, 1).Text, ""))
                Next
                ' A timeout of 0 lets the batch run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            'If Pehla Baar banna hay to Fir Badha
            If blnNewDeductor And Trim(StrBranchName) <> "" Then
                ' Seeds a default working pattern for a new deductor: shift 1, rotation 1, and a
                ' detail row tying that rotation to that shift for StrBranchName. All three
                ' inserts share ShiftID 1 and RotationID 1, so changing one id means changing it
                ' in every insert.
                CheckDatabaseConnection()

                StrSql = "Insert Into [ShiftMaster] (DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime,ShiftColor) Values " & " (@DeductorAssesseeNo,@BranchName,@ShiftID,@ShiftName,@ShiftCode,@InTime,@OutTime,@ShiftColor)"

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                ' The assessee number is passed as text and converted to BigInt when the command
                ' executes.
                sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                sqlCmdTPForms.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = StrBranchName
                sqlCmdTPForms.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = 1
                sqlCmdTPForms.Parameters.Add("@ShiftName", SqlDbType.NVarChar).Value = "Daily Timings"
                sqlCmdTPForms.Parameters.Add("@ShiftCode", SqlDbType.NVarChar).Value = "DT"
                ' These strings become DateTime values when the command executes, giving the
                ' default shift a 9 AM in time and a 7 PM out time.
                sqlCmdTPForms.Parameters.Add("@InTime", SqlDbType.DateTime).Value = "01/01/1999 9:00:00 Am"
                sqlCmdTPForms.Parameters.Add("@OutTime", SqlDbType.DateTime).Value = "01/01/1999 7:00:00 Pm"
                sqlCmdTPForms.Parameters.Add("@ShiftColor", SqlDbType.NVarChar).Value = "-8323200"
                sqlCmdTPForms.ExecuteNonQuery()
                CheckDatabaseConnection()

                ' The rotation row uses the same assessee number and RotationID 1, which
                ' RotationDetails below refers to.
                StrSql = "Insert Into [RotationMaster] (DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values " & " (@DeductorAssesseeNo,@RotationID,@PatternName,@RotationType,@RotationPeriod,@NoOfShift)"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString & ""
                sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = 1
                sqlCmdTPForms.Parameters.Add("@PatternName", SqlDbType.NVarChar).Value = "Office Timings"
                ' Stored as a SmallInt taken from the Shift_Fixed_Rotation member of
                ' ShiftRotationPattern.
                sqlCmdTPForms.Parameters.Add("@RotationType", SqlDbType.SmallInt).Value = ShiftRotationPattern.Shift_Fixed_Rotation
                sqlCmdTPForms.Parameters.Add("@RotationPeriod", SqlDbType.SmallInt).Value = 2
                sqlCmdTPForms.Parameters.Add("@NoOfShift", SqlDbType.Int).Value = 1
                sqlCmdTPForms.ExecuteNonQuery()

                CheckDatabaseConnection()

                ' Ties RotationID 1 to ShiftID 1 for this branch as serial number 1.
                StrSql = "Insert Into [RotationDetails] (DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values (@DeductorAssesseeNo,@RotationID,@Branch,@ShiftID,@SrNo)"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = 1
                sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = StrBranchName
                sqlCmdTPForms.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = 1
                sqlCmdTPForms.Parameters.Add("@SrNo", SqlDbType.Int).Value = 1
                sqlCmdTPForms.ExecuteNonQuery()


            End If
            ' The flags are cleared only after every step above has succeeded, because an error
            ' jumps to L1 and skips these lines.
            blnDeductorDetailChanged = False
            blnBranchDetailsChanged = False
            blnBankDetailsChanged = False
            blnWorkingLocationChanged = False


' The normal path and the error path both end here, clearing the shared SQL string and command and
' closing the shared reader.
L0:     StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub
' Logs the error text under frmAI_SaveDeductorInfo. Resume L0 then clears the error and runs the
' cleanup, and the error is not rethrown, so the caller cannot tell from this method that the save
' stopped partway.
L1:     Errors.LogError(Err.Description, "frmAI_SaveDeductorInfo", True)
        Resume L0

    End Sub
End Class
