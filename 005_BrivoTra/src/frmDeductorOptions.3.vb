' Saves the deductor's option settings from this form into [Deductor Option Details] and copies
' several of them into the shared flags on TPFormMain. SaveOptions first reloads the class,
' designation and department lists into the form's tables. It then checks whether the deductor
' already has an options row, and inserts or updates accordingly, after calling CheckOptions so
' that the derived integer fields and TPFormMain flags are current. Next it writes the
' bonus-column flag, calls SaveEmployeebasicInfo, replaces the stored logo bytes when a new logo
' file is pending, and records the 24-hour setting. Every statement shares TPFormMain.StrSql,
' sqlCmdTPForms and cnTpForms, and the Finally block resets them. No transaction wraps the steps,
' so a failure part way keeps whatever already ran.
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each step in a fixed order. CheckOptions must run before either SQL text is built,
    ''' because the insert reads the fields it sets, such as intEstablishmentNature, strPrefix,
    ''' intHideTanBarcode and intShowovertimeColumn. The options row must exist before the bonus
    ''' update, which only updates and never inserts.
    ''' </summary>
    Private Sub SaveOptions()
        Try
            ' A read-only user who is not an admin leaves without saving anything, but an admin is
            ' allowed to save even in read-only mode. This early exit is inside the Try, so the
            ' Finally block still runs and resets the shared command, reader and cursor.
            If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False Then
                Exit Sub
            End If
            ' A single DataSet receives all three lists, and each Fill adds its own named table.
            ' The names used in Fill must match the later Tables(...) lookups exactly, or the
            ' lookup returns Nothing.
            Dim ds As New DataSet
            ds.Clear()

            ' Only classes belonging to the current deductor are loaded, and rows with a null or
            ' empty ClassName are dropped.
            TPFormMain.StrSql = "Select * From [Employee Class Info] " & _
                                "Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & _
                                " And ClassName Is Not Null " & _
                                "And ClassName <> ''"

            adClass = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            adClass.Fill(ds, "ClassList")

            ' Clear empties the rows of the table dtClass currently points to, and only then is
            ' the variable moved to the freshly filled table. So dtClass must already hold a table
            ' when this runs, and anything still bound to the old instance sees it emptied.
            dtClass.Clear()
            dtClass = ds.Tables("ClassList")

            ' SQL Server ignores trailing spaces when comparing strings, so the filter <> ' '
            ' drops both blank and single-space designations. The list is sorted by name.
            TPFormMain.StrSql = "Select * From [Employee Designation Info] " & _
                                "Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & _
                                " And Designation Is Not Null " & _
                                "And Designation <> ' ' Order By Designation"

            adDesignation = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            ' "DesignaionList" is spelled the same way in Fill and in the Tables lookup below;
            ' both places must change together.
            adDesignation.Fill(ds, "DesignaionList")
            dtDesignation.Clear()
            dtDesignation = ds.Tables("DesignaionList")

            ' Departments are not filtered for null or blank names here, unlike classes and
            ' designations; they are only restricted to this deductor and sorted.
            TPFormMain.StrSql = "Select * From [Employee Department Info] " &
                                "Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString &
                                " Order By Departmentname"
            adDepartment = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            adDepartment.Fill(ds, "DeptList")
            dtDepartment.Clear()
            dtDepartment = ds.Tables("DeptList")
            ' The wait cursor stays up through the writes and the logo upload, and the Finally
            ' block restores the default cursor.
            Cursor = Cursors.WaitCursor
            ' ExecuteScalar returns Nothing when no row matches, so a deductor with no options row
            ' yet takes the insert branch and every later save takes the update. A CommandTimeout
            ' of 0 means the command waits with no limit. Unlike Fill, ExecuteScalar does not open
            ' the connection itself, so cnTpForms must already be open.
            TPFormMain.StrSql = "Select DeductorAssesseeNo From [Deductor Option Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            TPFormMain.sqlCmdTPForms.CommandTimeout = 0
            If TPFormMain.sqlCmdTPForms.ExecuteScalar Is Nothing Then
                ' Refreshes intEstablishmentNature, the TDS basis flags, strPrefix,
                ' intHeadOfficeName, intHideTanBarcode and intShowovertimeColumn, all of which
                ' feed the Values list below.
                CheckOptions()
                ' Values are matched to the column list by position, so adding or moving a column
                ' means editing both lists at the same spot. Text is quoted with each single quote
                ' doubled, so O'Neil becomes 'O''Neil'. IIf returns an Object boxing 1 or 0, and
                ' its ToString gives "1" or "0". RetiermentAge saves 60 when the box is blank;
                ' otherwise Val reads the leading number, so "58 yrs" saves 58 and "abc" saves 0.
                ' Both PopulateCommAddr and PopulateEstablishmentAddr take the same checkbox.
                TPFormMain.StrSql = "Insert Into [Deductor Option Details] (DeductorAssesseeNo,EstablishmentName," & _
                                    "EstablishmentAddr1,EstablishmentAddr2,EstablishmentPhNo,EstablishmentFaxNo," & _
                                    "GenerateEmployeeID,PopulateCommAddr,PopulateEstablishmentAddr,ComputeEstimatedTDS," & _
                                    " ComputeYtoDTDS,EstablishmentNature,PrintOtherInfoDetailsInPayslip,EmployeeIDPrefix,ShowLogo,OrganisationLogo," & _
                                    " PopulateHeadofficeName,HideTanBarcode,City,State,PrintYtoDDetailsInPayslip,EmpAttendancePwd," & _
                                    " RetiermentAge,Use24hrsFormat,AlwaysLoadEmployeeOrderByCode,PayslipInstructions,PaySlipFont,FontSize,UseEmployeeIDasEmpAttendanceID," & _
                                    " UseHourlyBasisManualAttendanceRegister,IgnoreFractionalPartofWorkingHr,RoundAllowances," & _
                                    " AutoLoadWeekDayOff,AlwaysConsiderOvertimeInDays, UseSingleColumnForOtherSpecifiedItems,ExcludeWeedayOffAttendance,UseEmployeeWiseLeaveStructure,UseMultipleInstanceAttRegister,ExcludeBreakTimeFromDailyAttendance," & _
                                    " ShowLeaveSummaryInPayslip,ShowAllAllandDed,ShowAdvanceSummary,SortEmployeeBySrNo,AlwaysConsiderLeavesDeductionAsPerLastMonthPay,UseCalendarYearForLeaveStructure,AdjustLeaveInNextYear,OptionforFormulaDefinition," & _
                                    "DoNotComputeSalaryForWhomePaymentModeIsOnHold,AlwaysEmailCustomizPayslip,RoundAllowanceInPayscale," & _
                                    " AlwaysRoundESICFundToNextDigit,AutoDownloadAttendanceLog, " & _
                                    " WorkingHourForOTRate,EmailPaySlipPassProtect,UseHourlyAttendenceRegister,DoNotShowTDSDetailsInDefaultPayslip,AlwaysCalculateLWF,ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime,DoNotDeductTDSForAllEmployee,ShowOvertimeColumn) " & _
                                    "Values (" & TPFormMain.intDeductorAssesseeNo.ToString & ",'" & _
                                    Replace(txtEstablishmentName.Text, "'", "''") & "','" & _
                                    Replace(txtEstablishmentAddr1.Text, "'", "''") & "','" & Replace(txtEstablishmentAddr2.Text, "'", "''") & "','" & _
                                    Replace(txtEstablishmentPhNo.Text, "'", "''") & "','" & _
                                    Replace(txtEstablishmentFaxNo.Text, "'", "''") & "'," & _
                                    TPFormMain.intAutoGenerateEmployeeID.ToString & "," & _
                                    IIf(chkPupulateDeductorAddress.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkPupulateDeductorAddress.Checked = True, 1, 0).ToString & "," & _
                                    intComputeTDSOnEstimateBasis.ToString & "," & _
                                    intComputeOnYtoDBasis.ToString & "," & _
                                    intEstablishmentNature.ToString & "," & _
                                    IIf(chkSHowOtherInfoDetailsInMonthlyPayslip.CheckState = CheckState.Checked, 1, 0).ToString & ",'" & _
                                    Replace(strPrefix, "'", "''") & "'," & _
                                    IIf(chkSHowLogoinPayslip.Checked = True, 1, 0).ToString & ",'" & _
                                    Replace(strPhotoPathToSave, "'", "''") & "'," & _
                                    TPFormMain.intHeadOfficeName.ToString & "," & intHideTanBarcode.ToString & ",'" & Replace(txtCity.Text, "'", "''") & "','" & Replace(txtState.Text, "'", "''") & "'," & _
                                    IIf(chkShowYtoDDetailsInPayslip.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAskEmpPwdForAttn.Checked = True, 1, 0).ToString & "," & _
                                    IIf(Trim(txtRetiermentAge.Text) = "", 60, Val(txtRetiermentAge.Text)).ToString & "," & _
                                    IIf(chk24HrsFormat.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAlwaysLoadEmpByCode.Checked = True, 1, 0).ToString & ",'" & _
                                    Replace(rtxtInstruction.Text, "'", "''") & "','" & _
                                    Replace(cboFontName.Text, "'", "''") & "','" & _
                                    Replace(cboFont.Text, "'", "''") & "'," & _
                                    IIf(chkUseIDAsExterNalEmpID.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkHourlyBasisManualAttendanceRegister.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkIgnoreFractionalPart.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkRoundAllowances.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAutoLoadWeekDayOff.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkConsiderOvertimeinDays.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkUseSingleColumn.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkExcludeAttendance.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkUseEmployeewiseLeavestructure.Checked = True, 1, 0).ToString & ", " & _
                                    IIf(chkUseMultipleInstanceAttendanceRegister.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    IIf(chkExcludeBreakTimeFromAttendance.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    IIf(chkShowLeaveSummaryInPayslip.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    IIf(chkShowAllAllAndDed.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkShowAdvanceSummary.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkSortBrSrNo.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkConsiderLeaveDeductionAsPerLastMonthPay.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkUseCalendarYearLeaveStructure.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAdjustPaidLeaveinNextYear.Checked = True, 1, 0).ToString & "," & _
                                    cboFormulaDefinitionOption.SelectedIndex.ToString & "," & _
                                    IIf(chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAlwaysSendCustomizePayslip.Checked = True, 1, 0).ToString & ", " & _
                                    IIf(chkRoundAllowanceInPayscale.Checked = True, 1, 0).ToString & ", " & _
                                    IIf(chkAlwaysRoundESICToNextDigit.Checked = True, 1, 0).ToString & ", " & _
                                    IIf(chkAutoDownloadLogs.Checked = True, 1, 0).ToString & ", " & _
                                    Val(txtWorkingHour.Text).ToString & "," & _
                                    IIf(chkEmailDefaultPayPassProt.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkHourlyAttendanceRegister.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkDoNotShowTDSDetailsINPayslip.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkAlwaysCalculateLWF.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Checked = True, 1, 0).ToString & "," & _
                                    IIf(chkDoNotDeductTDSForAllEmployee.Checked = True, 1, 0).ToString & "," & intShowovertimeColumn.ToString & ")"


                ' The command is built on the shared connection and its row count is not checked.
                ' The shared text and command are then reset to Nothing so later code cannot pick
                ' up this statement by mistake.
                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                TPFormMain.StrSql = Nothing
                TPFormMain.sqlCmdTPForms = Nothing
            Else
                ' The update sets every option column on this deductor's row. A column added to
                ' the insert needs its own assignment here too, or existing rows keep their old
                ' value. OptionforFormulaDefinition stores the combo's list position, so
                ' reordering its items changes what saved rows mean, and no selection stores -1.
                ' WorkingHourForOTRate goes through Val, so "7.5" saves 7.5 and a blank box saves
                ' 0. Its option fields come from CheckOptions, as the insert's do.
                CheckOptions()
                ' This branch takes several values from the checkboxes directly rather than from
                ' CheckOptions' fields: GenerateEmployeeID, ComputeYtoDTDS and ShowOvertimeColumn.
                ' The prefix is also computed inline: a checked box with "EMP" saves 'EMP', a
                ' checked box with an empty prefix saves 'E', and an unchecked box saves ''. CStr
                ' is needed because the nested IIf returns an Object, which Replace cannot take as
                ' a string without conversion.
                TPFormMain.StrSql = "Update [Deductor Option Details] " & _
                                    "Set EstablishmentName='" & Replace(txtEstablishmentName.Text, "'", "''") & "'," & _
                                    "EstablishmentAddr1='" & Replace(txtEstablishmentAddr1.Text, "'", "''") & "'," & _
                                    "EstablishmentAddr2='" & Replace(txtEstablishmentAddr2.Text, "'", "''") & "', " & _
                                    "EstablishmentPhNo='" & Replace(txtEstablishmentPhNo.Text, "'", "''") & "'," & _
                                    "EstablishmentFaxNo='" & Replace(txtEstablishmentFaxNo.Text, "'", "''") & "'," & _
                                    "GenerateEmployeeID=" & IIf(chkGenerateEmployeeID.Checked = True, 1, 0).ToString & "," & _
                                    "PopulateCommAddr=" & IIf(chkPupulateDeductorAddress.Checked = True, 1, 0).ToString & ", " & _
                                    "PopulateEstablishmentAddr=" & IIf(chkPupulateDeductorAddress.Checked = True, 1, 0).ToString & "," & _
                                    "ComputeEstimatedTDS=" & intComputeTDSOnEstimateBasis.ToString & "," & _
                                    "ComputeYtoDTDS=" & IIf(chkComputeTdsOnYtoDBasis.Checked = True, 1, 0).ToString & "," & _
                                    "EstablishmentNature=" & intEstablishmentNature.ToString & ", " & _
                                    "PrintOtherInfoDetailsInPayslip=" & IIf(chkSHowOtherInfoDetailsInMonthlyPayslip.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    "EmployeeIDPrefix='" & Replace(CStr(IIf(chkGenerateEmployeeID.Checked = True, IIf(txtEmployeePrefix.Text = "", "E", txtEmployeePrefix.Text), "")), "'", "''") & "'," & _
                                    "ShowLogo=" & IIf(chkSHowLogoinPayslip.Checked = True, 1, 0).ToString & "," & _
                                    "OrganisationLogo='" & Replace(strPhotoPathToSave, "'", "''") & "', " & _
                                    "PopulateHeadofficeName=" & TPFormMain.intHeadOfficeName.ToString & "," & _
                                    "HideTanBarcode=" & intHideTanBarcode.ToString & "," & _
                                    "City='" & Replace(txtCity.Text, "'", "''") & "'," & _
                                    "State='" & Replace(txtState.Text, "'", "''") & "', " & _
                                    "PrintYtoDDetailsInPayslip=" & IIf(chkShowYtoDDetailsInPayslip.Checked = True, 1, 0).ToString & "," & _
                                    "EmpAttendancePwd=" & IIf(chkAskEmpPwdForAttn.Checked = True, 1, 0).ToString & "," & _
                                    "RetiermentAge=" & IIf(Trim(txtRetiermentAge.Text) = "", 60, Val(txtRetiermentAge.Text)).ToString & ", " & _
                                    "Use24hrsFormat=" & IIf(chk24HrsFormat.Checked = True, 1, 0).ToString & "," & _
                                    "AlwaysLoadEmployeeOrderByCode=" & IIf(chkAlwaysLoadEmpByCode.Checked = True, 1, 0).ToString & "," & _
                                    "PayslipInstructions='" & Replace(rtxtInstruction.Text, "'", "''") & "', " & _
                                    "PaySlipFont='" & Replace(cboFontName.Text, "'", "''") & "'," & _
                                    "FontSize='" & Replace(cboFont.Text, "'", "''") & "'," & _
                                    "UseEmployeeIDasEmpAttendanceID=" & IIf(chkUseIDAsExterNalEmpID.Checked = True, 1, 0).ToString & "," & _
                                    "UseHourlyBasisManualAttendanceRegister=" & IIf(chkHourlyBasisManualAttendanceRegister.Checked = True, 1, 0).ToString & ", " & _
                                    "IgnoreFractionalPartofWorkingHr=" & IIf(chkIgnoreFractionalPart.Checked = True, 1, 0).ToString & "," & _
                                    "RoundAllowances=" & IIf(chkRoundAllowances.Checked = True, 1, 0).ToString & ", " & _
                                    "AutoLoadWeekDayOff=" & IIf(chkAutoLoadWeekDayOff.Checked = True, 1, 0).ToString & "," & _
                                    "AlwaysConsiderOvertimeInDays=" & IIf(chkConsiderOvertimeinDays.Checked = True, 1, 0).ToString & "," & _
                                    "UseSingleColumnForOtherSpecifiedItems=" & IIf(chkUseSingleColumn.Checked = True, 1, 0).ToString & ", " & _
                                    " ExcludeWeedayOffAttendance=" & IIf(chkExcludeAttendance.Checked = True, 1, 0).ToString & "," & _
                                    "UseEmployeeWiseLeaveStructure=" & IIf(chkUseEmployeewiseLeavestructure.Checked = True, 1, 0).ToString & "," & _
                                    "UseMultipleInstanceAttRegister=" & IIf(chkUseMultipleInstanceAttendanceRegister.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    "ExcludeBreakTimeFromDailyAttendance=" & IIf(chkExcludeBreakTimeFromAttendance.CheckState = CheckState.Checked, 1, 0).ToString & " , " & _
                                    "ShowLeaveSummaryInPayslip=" & IIf(chkShowLeaveSummaryInPayslip.CheckState = CheckState.Checked, 1, 0).ToString & "," & _
                                    "ShowAllAllandDed=" & IIf(chkShowAllAllAndDed.Checked = True, 1, 0).ToString & "," & _
                                    "ShowAdvanceSummary=" & IIf(chkShowAdvanceSummary.Checked = True, 1, 0).ToString & "," & _
                                    "SortEmployeeBySrNo=" & IIf(chkSortBrSrNo.Checked = True, 1, 0).ToString & "," & _
                                    "AlwaysConsiderLeavesDeductionAsPerLastMonthPay=" & IIf(chkConsiderLeaveDeductionAsPerLastMonthPay.Checked = True, 1, 0).ToString & ", " & _
                                    " UseCalendarYearForLeaveStructure=" & IIf(chkUseCalendarYearLeaveStructure.Checked = True, 1, 0).ToString & "," & _
                                    "AdjustLeaveInNextYear=" & IIf(chkAdjustPaidLeaveinNextYear.Checked = True, 1, 0).ToString & " " & _
                                    ",OptionforFormulaDefinition=" & cboFormulaDefinitionOption.SelectedIndex.ToString & "," & _
                                    "DoNotComputeSalaryForWhomePaymentModeIsOnHold=" & IIf(chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Checked = True, 1, 0).ToString & "  " & _
                                    ",AlwaysEmailCustomizPayslip=" & IIf(chkAlwaysSendCustomizePayslip.Checked = True, 1, 0).ToString & " " & _
                                    ",RoundAllowanceInPayscale=" & IIf(chkRoundAllowanceInPayscale.Checked = True, 1, 0).ToString & " " & _
                                    ",AlwaysRoundESICFundToNextDigit=" & IIf(chkAlwaysRoundESICToNextDigit.Checked = True, 1, 0).ToString & " " & _
                                    ",AutoDownloadAttendanceLog=" & IIf(chkAutoDownloadLogs.Checked = True, 1, 0).ToString & ", " &
                                    "WorkingHourForOTRate = " & Val(txtWorkingHour.Text).ToString & ",EmailPaySlipPassProtect = " & IIf(chkEmailDefaultPayPassProt.Checked = True, 1, 0).ToString & ",UseHourlyAttendenceRegister = " & IIf(chkHourlyAttendanceRegister.Checked = True, 1, 0).ToString & ",DoNotShowTDSDetailsInDefaultPayslip = " & IIf(chkDoNotShowTDSDetailsINPayslip.Checked = True, 1, 0).ToString & ",AlwaysCalculateLWF = " & IIf(chkAlwaysCalculateLWF.Checked = True, 1, 0).ToString & ",ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime = " & IIf(chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Checked = True, 1, 0).ToString & ",DoNotDeductTDSForAllEmployee = " & IIf(chkDoNotDeductTDSForAllEmployee.Checked = True, 1, 0).ToString & ",ShowOvertimeColumn = " & IIf(chkShowOvertimeColumn.Checked = True, 1, 0).ToString & " " &
                                    "Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString
                ' Matches the deductor's row by DeductorAssesseeNo only, and the number of rows
                ' affected is not checked.
                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                TPFormMain.StrSql = Nothing
                TPFormMain.sqlCmdTPForms = Nothing
            End If

            ' The bonus column option, which the organisation list reads with the others: with it, bonus
            ' is kept on the Bonus Sheet instead of a column of the payment details.
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand("Update [Deductor Option Details] Set DoNotShowBonusColumn=@DoNotShowBonusColumn Where DeductorAssesseeNo=@DeductorAssesseeNo", TPFormMain.cnTpForms)
            ' AddWithValue with a Boolean sends a bit, so the checkbox state is bound as a
            ' parameter instead of being spliced into the text. This runs for both branches, after
            ' the row is known to exist.
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DoNotShowBonusColumn", chkDoNotShowBonusColumn.Checked)
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
            TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
            TPFormMain.sqlCmdTPForms = Nothing

            ' Called only once the options row and the bonus flag are written. An exception raised
            ' inside it skips the logo and 24-hour steps below, because the Catch block ends the
            ' method.
            SaveEmployeebasicInfo()

            ' A logo is written only when strLogopath names a pending file. The deductor's
            ' existing logo rows are deleted first so that only the new one remains. If opening or
            ' reading the file then fails, the delete has already run and no new logo row is
            ' inserted.
            If Trim(strLogopath) <> "" Then
                TPFormMain.StrSql = "Delete From [Organisation Logo Details] " & _
                                    "Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ""
                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                If Trim(strLogopath) <> "" Then
                    ' FileMode.Open throws if the file no longer exists. The Using block closes
                    ' the stream even when the insert fails. The array's upper bound is Length -
                    ' 1, so its size equals the file length.
                    Using fstream As New FileStream(strLogopath, FileMode.Open)
                    Dim PhotoBytes(fstream.Length - 1) As Byte
                    fstream.Read(PhotoBytes, 0, fstream.Length)
                    TPFormMain.StrSql = "INSERT INTO [Organisation Logo Details] (DeductorAssesseeNo,OrganisationLogo) VALUES (@DeductorAssesseeNo,@OrganisationLogo)"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.Int).Value = TPFormMain.intDeductorAssesseeNo.ToString
                    ' The bytes go in as an Image parameter, never through the SQL text, so their
                    ' content cannot affect the statement.
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@OrganisationLogo", SqlDbType.Image).Value = PhotoBytes
                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                    ' Clearing the path means the next save skips the logo unless a new file is
                    ' chosen. This line is reached only after the insert succeeds, so a failed
                    ' upload leaves the path set.
                    strLogopath = ""
                    End Using
                End If
            End If
            ' The 24-hour choice is copied to TPFormMain only after every earlier step has
            ' succeeded. Any failure above leaves the program-wide value as it was, even if the
            ' options row was already saved.
            If chk24HrsFormat.Checked = True Then
                TPFormMain.blnUse24HrsFormat = True
            Else
                TPFormMain.blnUse24HrsFormat = False
            End If

        Catch ex As Exception
            ' Every exception from the steps above ends up here. Writes that already ran, such as
            ' the options insert or update or the logo delete, are not undone.
            Call Errors.LogError(ex.Message, "SaveOptions", True)
            Exit Sub
        Finally
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            ' The shared reader is closed only if it is open. It must not be Nothing here, because
            ' IsClosed is read without a check, and an exception thrown in Finally would escape
            ' the method.
            If TPFormMain.sqlReaderTPForms.IsClosed = False Then TPFormMain.sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Turns checkbox states into 0/1 values on the form's fields and into Boolean flags on
    ''' TPFormMain, so the rest of the program sees the new settings without reloading them. It runs
    ''' before the insert or update is executed, so these program-wide flags change even if the
    ''' database write that follows fails.
    ''' </summary>
    Private Sub CheckOptions()
        If chkGovtEstt.Checked = True Then
            intEstablishmentNature = 1
        Else
            intEstablishmentNature = 0
        End If
        ' Sets the program-wide auto-ID flag, and the prefix used by the insert and by TPFormMain.
        If chkGenerateEmployeeID.Checked = True Then
            TPFormMain.intAutoGenerateEmployeeID = 1
            ' Comparing a string to Nothing in VB treats Nothing as "", so any non-empty text, a
            ' single space included, is kept as typed. Only an empty box falls back to "E". For
            ' example, "EMP" is kept as "EMP" and "" becomes "E".
            If txtEmployeePrefix.Text <> Nothing Or txtEmployeePrefix.Text = " " Then
                strPrefix = txtEmployeePrefix.Text
                TPFormMain.strEmployeeIDPrefix = txtEmployeePrefix.Text
            Else
                TPFormMain.strEmployeeIDPrefix = "E"
                strPrefix = "E"
            End If
        Else
            ' With ID generation off, strPrefix is set to Nothing, but
            ' TPFormMain.strEmployeeIDPrefix keeps whatever value it held before.
            TPFormMain.intAutoGenerateEmployeeID = 0
            strPrefix = Nothing
        End If
        ' The same checkbox drives both the form's field and the TPFormMain flag for the
        ' communication address.
        If chkPupulateDeductorAddress.Checked = True Then
            intAutoPopulateCommAddr = 1
            TPFormMain.intPopulateDeductorCommunicationAddr = 1
        Else
            intAutoPopulateCommAddr = 0
            TPFormMain.intPopulateDeductorCommunicationAddr = 0
        End If
        If chkComputeTDSOnEstimateBasis.Checked = True Then
            intComputeTDSOnEstimateBasis = 1
        Else
            intComputeTDSOnEstimateBasis = 0
        End If
        If chkComputeTdsOnYtoDBasis.Checked = True Then
            intComputeOnYtoDBasis = 1
        Else
            intComputeOnYtoDBasis = 0
        End If
        If chkShowYtoDDetailsInPayslip.Checked = True Then
            TPFormMain.blnPrintYtoDDetailsInPayslip = True
        Else
            TPFormMain.blnPrintYtoDDetailsInPayslip = False
        End If
        ' Uses Checked here, while SaveOptions reads CheckState for the same box. The two agree
        ' except when the box is in the indeterminate state.
        If chkSHowOtherInfoDetailsInMonthlyPayslip.Checked = True Then
            intPrintOtherInfoDetailsInMonthlyPayslip = 1
            TPFormMain.blnPrintOtherInfoInPayslip = True
        Else
            intPrintOtherInfoDetailsInMonthlyPayslip = 0
            TPFormMain.blnPrintOtherInfoInPayslip = False
        End If
        If chkSHowLogoinPayslip.Checked = True Then
            intShowLogo = 1
            TPFormMain.blnShowLogo = True
        Else
            intShowLogo = 0
            TPFormMain.blnShowLogo = False
        End If
        ' The flag is reset first so that a disabled checkbox always leaves it False. In that case
        ' intHeadOfficeName is also 0, even if the box is shown checked, so the saved
        ' PopulateHeadofficeName is 0.
        TPFormMain.blnPopulateHeadOfficeName = False
        If chkSHowHeadOfficeNameinPayslip.Enabled = True Then
            If chkSHowHeadOfficeNameinPayslip.Checked = True Then
                TPFormMain.intHeadOfficeName = 1
                TPFormMain.blnPopulateHeadOfficeName = True
            Else
                TPFormMain.intHeadOfficeName = 0
                TPFormMain.blnPopulateHeadOfficeName = False
            End If
        Else
            TPFormMain.intHeadOfficeName = 0
        End If
        ' Sets intHideTanBarcode, which both the insert and the update write, and sets the
        ' program-wide flag alongside it.
        If chkHideTanBarcode.Checked = True Then
            intHideTanBarcode = 1
            TPFormMain.blnHideTanBarcode = True
        Else
            intHideTanBarcode = 0
            TPFormMain.blnHideTanBarcode = False
        End If
        ' Only the insert reads intShowovertimeColumn; the update reads chkShowOvertimeColumn
        ' directly.
        If chkShowOvertimeColumn.Checked = True Then
            intShowovertimeColumn = 1
        Else
            intShowovertimeColumn = 0
        End If
        ' The remaining options are only copied to TPFormMain flags and get no form-level integer.
        ' In SaveOptions they are written straight from the checkboxes.
        If chkAskEmpPwdForAttn.Checked Then
            TPFormMain.blnEmployePwdForAttendance = True
        Else
            TPFormMain.blnEmployePwdForAttendance = False
        End If
        If chkAutoLoadWeekDayOff.Checked = True Then
            TPFormMain.blnAutoLoadWeekDayOff = True
        Else
            TPFormMain.blnAutoLoadWeekDayOff = False
        End If
        If chkAlwaysCalculateLWF.Checked = True Then
            TPFormMain.blnAlwaysCalculateLWF = True
        Else
            TPFormMain.blnAlwaysCalculateLWF = False
        End If

        If chkDoNotDeductTDSForAllEmployee.Checked = True Then
            TPFormMain.blnDoNotDeductTDSForAllEmployee = True
        Else
            TPFormMain.blnDoNotDeductTDSForAllEmployee = False
        End If

    End Sub
End Class
