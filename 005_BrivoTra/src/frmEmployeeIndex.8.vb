' Builds an employee ID from configured settings and writes it into txtEmployeeId, with
' frmOrganisationIndex.EmployeeCodeGenerationType choosing between a common settings table (type
' 1) and organisation-wise settings joined with reset criteria (type 2). Both schemes count
' EmployeeInfo rows to get a running number, pad it to a configured digit count, and then build a
' prefix from the codes of each included field, taken from frmOrganisationIndex.strGroupCode and
' the form's combo boxes in settings order; the number goes after the prefix. Along the way the
' method overwrites the shared StrSql, adCodeGeneration, CodeGeneration, sqlCmdTPForms and
' intEntpMessageType variables. Any missing setting, selection or code sets a message type, may
' show dlgEnterPrizeMessage, and returns False.
Imports System.Data.SqlClient
Imports BrivoTra.TPFormMain

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

#Region " Employee Code Generation "

    ''' <summary>
    ''' Returns True only on the two paths that write a finished code into txtEmployeeId; every
    ''' other path returns False. Some failure paths leave through Exit Function and others fall
    ''' through to the end of the method.
    ''' </summary>
    Private Function GenerateEmployeeCodeDynamically() As Boolean
        ' Used only by the organisation-wise branch, where it holds the distinct
        ' IDField/IncludeField pairs taken from the joined settings rows.
        Dim dtEmployeeCodeGenerationFields As New DataTable
        Dim strEmployeeCode As String = ""
        Dim strNextEmpCodeNo As String = ""
        Dim lngNextEmpNo As Long
        ' The box is blanked before any work, so on every failure path it stays empty rather than
        ' keeping an older or half-built code.
        txtEmployeeId.Text = "" 'Assign blank while generating code
        ' Value 1 selects the common settings and value 2 the organisation-wise settings; any
        ' other value reaches the final Else, which raises message type 21 and returns False.
        If frmOrganisationIndex.EmployeeCodeGenerationType = 1 Then
            ' Settings rows are ordered by SrNo, so row 0 is the lowest SrNo. That row supplies
            ' the scheme-wide values ResetFlag, StartingEmployeeCode and NoOfDigitsInCode, and the
            ' loop below adds prefix parts in this same order.
            StrSql = "Select * From [Common Employee Code Generation Settings] Order By SrNo"
            ' Clearing the shared DataSet first stops rows from an earlier call from mixing with
            ' the fresh rows that Fill adds below.
            adCodeGeneration = Nothing : CodeGeneration.Clear()
            ' The connection helper is called before each command or adapter that uses cnTpForms
            ' in this method.
            CheckDatabaseConnection()
            adCodeGeneration = New SqlDataAdapter(StrSql, cnTpForms)
            adCodeGeneration.Fill(CodeGeneration, "CodeGenerationSettings")
            ' With no settings rows at all, control goes to the Else at the end of this branch,
            ' which raises message type 21.
            If CodeGeneration.Tables(0).Rows.Count > 0 Then
                ' ResetFlag in the first row sets the counting scope. NULL or False counts
                ' employees across all organisations, and True counts only those whose DeductorId
                ' matches intOrganisationID. The running number therefore restarts for each
                ' organisation only when the flag is set.
                If IIf(IsDBNull(CodeGeneration.Tables(0).Rows(0).Item("ResetFlag")) = True, False, CodeGeneration.Tables(0).Rows(0).Item("ResetFlag")) = False Then
                    StrSql = "Select Count(*) From [EmployeeInfo]"
                Else
                    StrSql = "Select Count(*) From [EmployeeInfo] Where DeductorId=" & intOrganisationID.ToString & ""
                End If
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' A CommandTimeout of 0 means ADO.NET waits without limit for the count.
                sqlCmdTPForms.CommandTimeout = 0
                ' The next number is the employee count plus the starting code, or plus one when no
                ' starting code is set. For example, 41 existing rows and starting code 1 give 42.
                lngNextEmpNo = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, -1, sqlCmdTPForms.ExecuteScalar)
                If Not IsDBNull(CodeGeneration.Tables(0).Rows(0).Item("StartingEmployeeCode")) Then
                    lngNextEmpNo = lngNextEmpNo + CodeGeneration.Tables(0).Rows(0).Item("StartingEmployeeCode")
                Else
                    lngNextEmpNo = lngNextEmpNo + 1
                End If
                ' NoOfDigitsInCode is read from the first settings row; NULL is treated as 0,
                ' which means no padding.
                Dim intNoOfDigitsInEmployeeCode As Integer = IIf(IsDBNull(CodeGeneration.Tables(0).Rows(0).Item("NoOfDigitsInCode")) = True, 0, CodeGeneration.Tables(0).Rows(0).Item("NoOfDigitsInCode"))
                ' The number is left-padded with ten zeros and then cut with Right. For example,
                ' 42 with 5 digits gives "000000000042", then "00042". A number longer than the
                ' digit count loses its leading digits (123456 with 4 digits gives "3456"). A
                ' digit count above the padded length returns the whole padded string.
                If intNoOfDigitsInEmployeeCode > 0 Then
                    strNextEmpCodeNo = "0000000000" & lngNextEmpNo.ToString
                    strNextEmpCodeNo = Microsoft.VisualBasic.Right(strNextEmpCodeNo, intNoOfDigitsInEmployeeCode)
                Else
                    ' With no digit count, the number is used as it stands, so 42 stays "42".
                    strNextEmpCodeNo = lngNextEmpNo.ToString
                End If
                Dim intCount As Integer
                ' Each settings row is visited in SrNo order, and rows whose IncludeField is NULL
                ' or False add nothing. The codes are concatenated in this order, with no
                ' separator between them.
                For intCount = 0 To CodeGeneration.Tables(0).Rows.Count - 1
                    If IIf(IsDBNull(CodeGeneration.Tables(0).Rows(intCount).Item("IncludeField")) = True, False, CodeGeneration.Tables(0).Rows(intCount).Item("IncludeField")) = True Then
                        ' IDField is matched as exact text against these labels, and a value that
                        ' matches no Case adds nothing to the prefix.
                        Select Case CodeGeneration.Tables(0).Rows(intCount).Item("IDField")
                            Case "Group Code"
                                ' The group code comes from frmOrganisationIndex and not from a
                                ' control on this form.
                                If frmOrganisationIndex.strGroupCode <> "" Then
                                    strEmployeeCode = strEmployeeCode + frmOrganisationIndex.strGroupCode
                                Else
                                    ' Each failure follows the same pattern: set
                                    ' intEntpMessageType, then show dlgEnterPrizeMessage only when
                                    ' MessageCollection has no row with that MessageType and
                                    ' DisplayFlag=1, then clear the code and return False. The
                                    ' dialog is presumably expected to read intEntpMessageType,
                                    ' which is why it is set first.
                                    intEntpMessageType = 9
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Organisation Code"
                                ' The organisation code is the DeductorCode column of the selected
                                ' company item. NULL counts as empty, and an empty value aborts
                                ' with message type 10.
                                If IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) = True, "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) <> "" Then
                                    strEmployeeCode += IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) = True, "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode"))
                                Else
                                    intEntpMessageType = 10
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Branch Code"
                                ' Branch, department, designation, level and employment type each
                                ' have two separate failures: nothing selected in the combo
                                ' (branch 12) and a selected item whose code is NULL or empty
                                ' (branch 11).
                                If cboBranch.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) = True, "", cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) = True, "", cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode"))
                                    Else
                                        ' A branch is selected, but its BranchCode is NULL or
                                        ' empty.
                                        intEntpMessageType = 11
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    ' No branch is selected in cboBranch.
                                    intEntpMessageType = 12
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Department Code"
                                ' Department works like branch, reading DeptCode: message 14 when
                                ' nothing is selected and 13 when the code is empty.
                                If cboDepartment.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) = True, "", cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) = True, "", cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode"))
                                    Else
                                        intEntpMessageType = 13
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 14
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If

                            Case "Designation Code"
                                ' Designation reads DesignationCode: message 16 when nothing is
                                ' selected and 15 when the code is empty.
                                If cboDesignation.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) = True, "", cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) = True, "", cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode"))
                                    Else
                                        intEntpMessageType = 15
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 16
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Level Code"
                                ' The level code comes from cboClass and its ClassCode column:
                                ' message 18 when nothing is selected and 17 when the code is
                                ' empty.
                                If cboClass.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) = True, "", cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) = True, "", cboClass.Items(cboClass.SelectedIndex).Item("ClassCode"))
                                    Else
                                        intEntpMessageType = 17
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 18
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            ' In the common-settings branch, this label is "Employement Type
                            ' Code". It reads EmployementTypeCode: message 20 when nothing is
                            ' selected and 19 when the code is empty.
                            Case "Employement Type Code"
                                If cboEmployementType.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) = True, "", cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) = True, "", cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode"))
                                    Else
                                        intEntpMessageType = 19
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 20
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                        End Select
                    End If
                Next
                ' The prefix is trimmed and the padded number appended. For example, group "G1",
                ' branch "BR" and number "00042" give "G1BR00042"; the second Trim then removes
                ' any spaces from the ends.
                strEmployeeCode = Trim(strEmployeeCode) & strNextEmpCodeNo
                strEmployeeCode = Trim(strEmployeeCode)
                txtEmployeeId.Text = strEmployeeCode
                GenerateEmployeeCodeDynamically = True
            Else
                ' Reached when the common settings table has no rows, so no code can be built.
                intEntpMessageType = 21
                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                strEmployeeCode = ""
                GenerateEmployeeCodeDynamically = False
            End If
        ElseIf frmOrganisationIndex.EmployeeCodeGenerationType = 2 Then
            ' The LEFT JOIN repeats each settings row once for every reset-criteria row of the
            ' same DeductorAssesseeNo, or keeps it once with NULL reset columns when there are
            ' none. Ordering by A.SrNo and then B.ResetSrNo keeps each field's repeats together
            ' and in SrNo order.
            StrSql = "Select A.*,B.* From [Organisation Wise Code Generation Settings] A LEFT JOIN (Select DeductorAssesseeNo As ResetAssesseeNo,ResetType,StartFrom,MaxRange ,SrNo AS ResetSrNo  From [Organisation Wise Code Reset Criteria] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ") B On  A.DeductorAssesseeNo=B.ResetAssesseeNo Where A.DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " Order By  A.SrNo,B.ResetSrNo"
            ' As in the common branch, the shared DataSet is emptied before refilling, so
            ' Tables(0) holds only this query's rows.
            adCodeGeneration = Nothing : CodeGeneration.Clear()
            CheckDatabaseConnection()
            adCodeGeneration = New SqlDataAdapter(StrSql, cnTpForms)
            adCodeGeneration.Fill(CodeGeneration, "CodeGeneration")
            If CodeGeneration.Tables(0).Rows.Count > 0 Then
                ' The distinct view removes the repeats the join created. For example, three
                ' fields with two reset rows give six joined rows but only three field pairs, so
                ' each field's code is added once.
                dtEmployeeCodeGenerationFields = CodeGeneration.Tables(0).DefaultView.ToTable(True, "IDField", "IncludeField")
                ' The column name ResetCodition is used exactly as spelled here. A NULL value
                ' becomes -1, meaning no reset: message type 3 may be shown, but processing goes
                ' on with a count over the whole organisation.
                Dim intResetCondition As Integer = IIf(IsDBNull(CodeGeneration.Tables(0).Rows(0).Item("ResetCodition")), -1, CodeGeneration.Tables(0).Rows(0).Item("ResetCodition"))
                Dim strResetParameter As String = ""
                If intResetCondition = -1 Then
                    intEntpMessageType = 3
                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                End If
                ' The organisation-wise table names this column NoOfDigitInCode, unlike
                ' NoOfDigitsInCode in the common table. NULL again means no padding.
                Dim intNoOfDigitsInEmployeeCode As Integer = IIf(IsDBNull(CodeGeneration.Tables(0).Rows(0).Item("NoOfDigitInCode")) = True, 0, CodeGeneration.Tables(0).Rows(0).Item("NoOfDigitInCode"))
                ' In this scheme the count is always limited to the current organisation; a reset
                ' criterion narrows it further below.
                StrSql = "Select Count(*) From [EmployeeInfo] Where DeductorId=" & intOrganisationID.ToString & ""
                If intResetCondition = -1 Then
                    ' With no reset criterion the query stays as it is, and the empty reset
                    ' parameter later selects the simple count-plus-one numbering.
                    StrSql = StrSql
                    strResetParameter = ""
                Else
                    ' Each criterion compares the upper-cased employee column with @ResetValue and
                    ' takes the selected combo's display text as the value, so the numbering runs
                    ' separately for each branch, department, designation, level or employment
                    ' type. If the relevant combo has nothing selected, the method stops before
                    ' any count is run.
                    Select Case intResetCondition
                        Case frmOrganisationIndex.ResetCriteria.Branch
                            If cboBranch.SelectedIndex <> -1 Then
                                StrSql = StrSql & " And Upper(Branch)=@ResetValue"
                                strResetParameter = cboBranch.Text
                            Else
                                ' Branch and department share message type 4 when their combo has
                                ' nothing selected.
                                intEntpMessageType = 4
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If
                        Case frmOrganisationIndex.ResetCriteria.Department
                            If cboDepartment.SelectedIndex <> -1 Then
                                StrSql = StrSql & " And Upper(Department)=@ResetValue"
                                strResetParameter = cboDepartment.Text
                            Else
                                intEntpMessageType = 4
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If
                        Case frmOrganisationIndex.ResetCriteria.Designation
                            If cboDesignation.SelectedIndex <> -1 Then
                                StrSql = StrSql & " And Upper(Designation)=@ResetValue"
                                strResetParameter = cboDesignation.Text
                            Else
                                ' Designation uses message type 8, level 6 and employment type 7
                                ' when the combo has nothing selected.
                                intEntpMessageType = 8
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If
                        Case frmOrganisationIndex.ResetCriteria.Level
                            If cboClass.SelectedIndex <> -1 Then
                                StrSql = StrSql & " And Upper(Class)=@ResetValue"
                                strResetParameter = cboClass.Text
                            Else
                                intEntpMessageType = 6
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If
                        Case frmOrganisationIndex.ResetCriteria.EmployeeType
                            If cboEmployementType.SelectedIndex <> -1 Then
                                StrSql = StrSql & " And Upper(EmployementType)=@ResetValue"
                                strResetParameter = cboEmployementType.Text
                            Else
                                intEntpMessageType = 7
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If

                    End Select
                End If
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                ' The value is upper-cased to match Upper() on the column, so the match does not
                ' depend on case, and it is sent as a parameter rather than joined into the SQL
                ' text.
                If strResetParameter <> "" Then sqlCmdTPForms.Parameters.AddWithValue("@ResetValue", UCase(strResetParameter))
                lngNextEmpNo = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, -1, sqlCmdTPForms.ExecuteScalar)
                ' Without a reset value, the next number is simply the organisation's employee
                ' count plus one. For example, 41 rows give 42, and with 6 digits that becomes
                ' "000042".
                If strResetParameter = "" Then
                    lngNextEmpNo = lngNextEmpNo + 1

                    If intNoOfDigitsInEmployeeCode > 0 Then
                        ' Seventeen zeros of padding here, against ten in the common branch; Right
                        ' then cuts the string to the configured width.
                        strNextEmpCodeNo = "00000000000000000" & lngNextEmpNo.ToString
                        strNextEmpCodeNo = Microsoft.VisualBasic.Right(strNextEmpCodeNo, intNoOfDigitsInEmployeeCode)
                    Else
                        strNextEmpCodeNo = lngNextEmpNo.ToString
                    End If
                Else
                    ' The filter finds the reset-criteria row whose ResetType equals the selected
                    ' combo text. Single quotes are doubled because DataTable.Select takes a
                    ' filter expression in which text is quoted.
                    Dim strResetFilter As String = "ResetType='" & strResetParameter.Replace("'", "''") & "'"
                    ' The first employee in a reset group takes StartFrom directly, with NULL
                    ' giving 0. For example, StartFrom 1001 gives 1001. This path does not compare
                    ' the number with MaxRange.
                    If lngNextEmpNo = 0 Then
                        If CodeGeneration.Tables(0).Select(strResetFilter).Length > 0 Then
                            lngNextEmpNo = IIf(IsDBNull(CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("StartFrom")), 0, CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("StartFrom"))
                        Else
                            ' No reset-criteria row matches the selected value, so there is no
                            ' StartFrom to begin from.
                            intEntpMessageType = 21
                            If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                            strEmployeeCode = ""
                            GenerateEmployeeCodeDynamically = False
                            Exit Function
                        End If
                    Else
                        ' Adding one and then subtracting one before adding StartFrom gives count
                        ' plus StartFrom. For example, 5 employees already in the group with
                        ' StartFrom 1001 gives 1006, the value after 1001 through 1005. With a
                        ' NULL StartFrom the result stays count plus one.
                        lngNextEmpNo = lngNextEmpNo + 1
                        If CodeGeneration.Tables(0).Select(strResetFilter).Length > 0 Then
                            If Not IsDBNull(CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("StartFrom")) Then lngNextEmpNo = lngNextEmpNo - 1 + CLng(CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("StartFrom"))
                            ' The number must not exceed MaxRange, and a NULL MaxRange counts as
                            ' 0, so any positive number then fails. For example, with MaxRange
                            ' 1999, 1006 passes, but 999 existing employees with StartFrom 1001
                            ' give 2000, which raises message type 22.
                            If lngNextEmpNo <= IIf(IsDBNull(CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("MaxRange")) = True, 0, CodeGeneration.Tables(0).Select(strResetFilter)(0).Item("MaxRange")) Then
                                lngNextEmpNo = lngNextEmpNo
                            Else
                                intEntpMessageType = 22
                                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                strEmployeeCode = ""
                                GenerateEmployeeCodeDynamically = False
                                Exit Function
                            End If
                        Else
                            ' A count above zero with no matching reset row also raises message
                            ' type 21.
                            intEntpMessageType = 21
                            If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                            strEmployeeCode = ""
                            GenerateEmployeeCodeDynamically = False
                            Exit Function
                        End If
                    End If
                    ' Padding works as in the no-reset case, for example 1006 with 6 digits giving
                    ' "001006".
                    If intNoOfDigitsInEmployeeCode > 0 Then
                        strNextEmpCodeNo = "00000000000000000" & lngNextEmpNo.ToString
                        strNextEmpCodeNo = Microsoft.VisualBasic.Right(strNextEmpCodeNo, intNoOfDigitsInEmployeeCode)
                    Else
                        strNextEmpCodeNo = lngNextEmpNo.ToString
                    End If
                End If
                Dim intCount As Integer
                ' The loop runs over the distinct field pairs, not the joined rows, so each
                ' included field's code is added once, in first-appearance order.
                For intCount = 0 To dtEmployeeCodeGenerationFields.Rows.Count - 1
                    ' A NULL IncludeField is treated as 0, which is false; any other value is used
                    ' directly as the condition.
                    If IIf(IsDBNull(dtEmployeeCodeGenerationFields.Rows(intCount).Item("IncludeField")) = True, 0, dtEmployeeCodeGenerationFields.Rows(intCount).Item("IncludeField")) Then
                        Select Case dtEmployeeCodeGenerationFields.Rows(intCount).Item("IDField")
                            Case "Group Code"
                                If frmOrganisationIndex.strGroupCode <> "" Then
                                    strEmployeeCode = strEmployeeCode + frmOrganisationIndex.strGroupCode
                                Else
                                    intEntpMessageType = 9
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Organisation Code"
                                ' The organisation and group checks, message types and abort
                                ' behaviour below are the same as in the common-settings loop.
                                If IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) = True, "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) <> "" Then
                                    strEmployeeCode += IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode")) = True, "", cboCompanyList.Items(cboCompanyList.SelectedIndex).Item("DeductorCode"))
                                Else
                                    intEntpMessageType = 10
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Branch Code"
                                If cboBranch.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) = True, "", cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode")) = True, "", cboBranch.Items(cboBranch.SelectedIndex).Item("BranchCode"))
                                    Else
                                        intEntpMessageType = 11
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 12
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Department Code"
                                If cboDepartment.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) = True, "", cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode")) = True, "", cboDepartment.Items(cboDepartment.SelectedIndex).Item("DeptCode"))
                                    Else
                                        intEntpMessageType = 13
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 14
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If

                            Case "Designation Code"
                                If cboDesignation.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) = True, "", cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode")) = True, "", cboDesignation.Items(cboDesignation.SelectedIndex).Item("DesignationCode"))
                                    Else
                                        intEntpMessageType = 15
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 16
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            Case "Level Code"
                                If cboClass.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) = True, "", cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboClass.Items(cboClass.SelectedIndex).Item("ClassCode")) = True, "", cboClass.Items(cboClass.SelectedIndex).Item("ClassCode"))
                                    Else
                                        intEntpMessageType = 17
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 18
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                            ' In the organisation-wise branch, this label is "Employement Type",
                            ' not "Employement Type Code" as in the common branch, so IDField must
                            ' hold this exact text for the employment-type code to be added.
                            Case "Employement Type"
                                If cboEmployementType.SelectedIndex <> -1 Then
                                    If IIf(IsDBNull(cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) = True, "", cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) <> "" Then
                                        strEmployeeCode += IIf(IsDBNull(cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode")) = True, "", cboEmployementType.Items(cboEmployementType.SelectedIndex).Item("EmployementTypeCode"))
                                    Else
                                        intEntpMessageType = 19
                                        If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                        strEmployeeCode = ""
                                        GenerateEmployeeCodeDynamically = False
                                        Exit Function
                                    End If
                                Else
                                    intEntpMessageType = 20
                                    If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                                    strEmployeeCode = ""
                                    GenerateEmployeeCodeDynamically = False
                                    Exit Function
                                End If
                        End Select
                    End If
                Next
                ' The code is assembled as in the common branch: the trimmed prefix followed by
                ' the padded running number.
                strEmployeeCode = Trim(strEmployeeCode) & strNextEmpCodeNo
                strEmployeeCode = Trim(strEmployeeCode)
                txtEmployeeId.Text = strEmployeeCode
                GenerateEmployeeCodeDynamically = True
            Else
                ' Reached when no organisation-wise settings rows exist for
                ' intOrganisationAssesseeNo.
                intEntpMessageType = 21
                If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
                strEmployeeCode = ""
                GenerateEmployeeCodeDynamically = False

            End If
        Else
            ' Reached for any generation type other than 1 or 2; the ID box stays blank from the
            ' start of the method.
            intEntpMessageType = 21
            If frmOrganisationIndex.MessageCollection.Tables(0).Select("MessageType=" & intEntpMessageType.ToString & " And DisplayFlag=1").Length = 0 Then dlgEnterPrizeMessage.ShowDialog()
            strEmployeeCode = ""
            GenerateEmployeeCodeDynamically = False
        End If
    End Function


#End Region

End Class
