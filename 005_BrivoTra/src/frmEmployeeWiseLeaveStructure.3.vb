Imports System
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    Dim dsLeavMaster As New DataSet
    Dim dsLeaveStructure As New DataSet
    Dim dsLeavesUtilised As New DataSet
    Dim dsEmployee As New DataSet

    Private adLeaveMaster As New SqlClient.SqlDataAdapter

    Private lstLeaves As New ListBox

    Private Sub btnSaveLeave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.Click
        Try
            If blnLeaveMasterChanged = True Then
                Dim aaEmpAttAnn As New SqlClient.SqlDataAdapter
                Dim strFilter As String
                Dim dsLeavesRec As New DataSet()
                Dim strAlterColumn As String
                Dim lstParams As New List(Of SqlClient.SqlParameter)
                StrSql = ""
                strAlterColumn = ""
                ' Every column outside this fixed list is treated as a leave or encashment column
                ' that already exists in the attendance register.
                StrSql = "Select Column_name 'ColName' From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee Attaindence Register' And " & _
                        " Column_name Not In ('DeductorAssesseeNo','DeductorId','EmployeeId','EmpName','ClassName','AY','MonthName','WorhinkDays'," & _
                        " 'Unpaidleaves','TotalLeaves','NoOfShift','OvertimrHrs','Commission')"
                aaEmpAttAnn = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                aaEmpAttAnn.Fill(dsLeavesRec, "AttenSchema")
                StrSql = ""
                For i As Integer = 0 To (sprOrgLeaves_Sheet1.NonEmptyRowCount - 1) Step 1
                    If Trim(sprOrgLeaves_Sheet1.Cells(i, 1).Text) <> "" Then
                        strFilter = "PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString & ""
                        ' A row whose ID matches a loaded master row is updated. Any other row
                        ' with a name is inserted as a new leave type.
                        If dsLeavMaster.Tables(0).Select(strFilter).Length > 0 Then
                            If StrSql = "" Then
                                StrSql = "Update OrgEmpleaveMaster Set " & _
                                        "PaidLeave=@PaidLeave" & i.ToString & " ," & _
                                        "Remark=@Remark" & i.ToString & " Where " & _
                                        " DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString
                            Else
                                StrSql = StrSql & vbNewLine & "Update OrgEmpleaveMaster Set " & _
                                        "PaidLeave=@PaidLeave" & i.ToString & " ," & _
                                        "Remark=@Remark" & i.ToString & " Where " & _
                                        " DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString
                            End If

                            ' The cached master rows are kept in step with the grid edits.
                            dsLeavMaster.Tables(0).Select(strFilter)(0).Item("PaidLeave") = sprOrgLeaves_Sheet1.Cells(i, 1).Text
                            dsLeavMaster.Tables(0).Select(strFilter)(0).Item("Remark") = sprOrgLeaves_Sheet1.Cells(i, 2).Text
                        Else
                            If StrSql = "" Then
                                StrSql = "Insert Into OrgEmpleaveMaster (DeductorAssesseeNo," & _
                                        "PaidLeave,Remark) Values (" & lnLeaveStructureOrganisationID.ToString & "," & _
                                        "@PaidLeave" & i.ToString & "," & _
                                        "@Remark" & i.ToString & ")"
                            Else
                                StrSql = StrSql & vbNewLine & "Insert Into OrgEmpleaveMaster (DeductorAssesseeNo," & _
                                        "PaidLeave,Remark) Values (" & lnLeaveStructureOrganisationID.ToString & "," & _
                                        "@PaidLeave" & i.ToString & "," & _
                                        "@Remark" & i.ToString & ")"
                            End If
                        End If
                        ' Parameter names carry the row index, so one batch can hold many
                        ' statements without name clashes.
                        lstParams.Add(New SqlClient.SqlParameter("@PaidLeave" & i.ToString, sprOrgLeaves_Sheet1.Cells(i, 1).Text))
                        lstParams.Add(New SqlClient.SqlParameter("@Remark" & i.ToString, sprOrgLeaves_Sheet1.Cells(i, 2).Text))

                        ' Each leave type needs its own nullable float column in the attendance
                        ' register, named exactly after the leave. The column is added only if
                        ' absent. Any "]" is doubled so the bracketed name stays valid.
                        If dsLeavesRec.Tables(0).Select("ColName='" & sprOrgLeaves_Sheet1.Cells(i, 1).Text & "'").Length = 0 Then

                            If strAlterColumn = "" Then
                                strAlterColumn = "[" & Replace(sprOrgLeaves_Sheet1.Cells(i, 1).Text, "]", "]]") & "] [float] Null"
                            Else
                                strAlterColumn = strAlterColumn & ",[" & Replace(sprOrgLeaves_Sheet1.Cells(i, 1).Text, "]", "]]") & "] [float] Null"
                            End If
                        End If

                        ' A second column, "Encash" plus the leave name, holds encashed days for
                        ' that leave.
                        Dim strColumn As String
                        strColumn = "Encash" & sprOrgLeaves_Sheet1.Cells(i, 1).Text

                        If dsLeavesRec.Tables(0).Select("ColName='" & strColumn & "'").Length = 0 Then

                            If strAlterColumn = "" Then
                                strAlterColumn = "[" & Replace(strColumn, "]", "]]") & "] [float] Null"
                            Else
                                strAlterColumn = strAlterColumn & ",[" & Replace(strColumn, "]", "]]") & "] [float] Null"
                            End If
                        End If
                    End If
                Next

                ' All inserts and updates go in one batch on one command. A timeout of 0 means it
                ' waits without limit.
                If StrSql <> "" Then
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddRange(lstParams.ToArray())
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()

                    adLeaveMaster = Nothing
                    dsLeavMaster.Clear()

                    ' The master is reloaded so newly inserted rows show their database IDs. Rows
                    ' are sorted by name, and those with blank IDs or names are excluded.
                    StrSql = "Select PaidLeaveID,PaidLeave,Remark,DeductorAssesseeNo" & _
                            " From [OrgEmpleaveMaster] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID Is Not Null And PaidLeaveID <> '' And PaidLeave Is Not Null And PaidLeave <> '' Order By PaidLeave"
                    adLeaveMaster = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    adLeaveMaster.Fill(dsLeavMaster, "LeaveMaster")

                    sprOrgLeaves.DataSource = dsLeavMaster

                    sprOrgLeaves_Sheet1.Columns(1).Width = 164
                    sprOrgLeaves_Sheet1.Columns(2).Width = 314

                    ' Ten blank rows are appended after the data for new entries.
                    sprOrgLeaves_Sheet1.AddUnboundRows(sprOrgLeaves_Sheet1.NonEmptyRowCount, 10)
                End If

                ' Missing columns are added in one ALTER, after the master rows are saved.
                If Trim(strAlterColumn) <> "" Then
                    StrSql = "Alter Table [Employee Attaindence Register] Add " & strAlterColumn
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
            ' The flag is cleared and the panel hidden even when nothing was edited. An exception
            ' skips these lines, so the panel stays open with the changes still flagged.
            blnLeaveMasterChanged = False
            pnlLeaveMaster.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSaveLeave_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnLeaveApplicable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeaveApplicable.Click
        pnlLeaveMaster.Visible = True
        pnlLeaveMaster.BringToFront()
    End Sub

    ''' <summary>
    ''' Any edit in the master grid marks it for saving on Save or Close.
    ''' </summary>
    Private Sub sprOrgLeaves_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprOrgLeaves.EditChange
        blnLeaveMasterChanged = True
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub btnCloseLeave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.Click
        If blnLeaveMasterChanged = True Then
            ' The flag is cleared whatever the answer, so choosing No discards the edits.
            If MsgBox("Do you want to save the changes made in Leaves Master?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                btnSaveLeave_Click(sender, e)
            End If
        End If
        blnLeaveMasterChanged = False
        pnlLeaveMaster.Visible = False
    End Sub

    Private Sub btnCloseLeave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCloseLeave)
        End If
    End Sub

    Private Sub btnCloseLeave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCloseLeave)
        End If
    End Sub

    Private Sub btnSaveLeave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveLeave)
        End If
    End Sub

    Private Sub btnSaveLeave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveLeave)
        End If
    End Sub

    ''' <summary>
    ''' Checkbox and combo changes count as edits to the employee structure.
    ''' </summary>
    Private Sub sprLeaveStructure_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.ButtonClicked
        blnEmpLeaveStructureChanged = True
    End Sub

    Private Sub sprLeaveStructure_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.ComboCloseUp
        blnEmpLeaveStructureChanged = True
        Select Case e.Column
            Case 1 'Changes the balance leaves as per selected column details.
                If cboEmployee.SelectedIndex <> -1 Then
                    ' When both the FY and the leave are blank, the whole row is cleared.
                    If Trim(sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text) = "" And Trim(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text) = "" Then
                        sprLeaveStructure_Sheet1.ClearRange(e.Row, 0, 1, sprLeaveStructure_Sheet1.ColumnCount, True)
                        Exit Sub
                    End If

                    Dim lnLeaveId As Long = -1
                    ' The chosen leave name is mapped to its ID through the cached master. An
                    ' unknown name leaves the ID at -1, so nothing is filled in.
                    If dsLeavMaster.Tables(0).Select("PaidLeave='" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "'").Length > 0 Then
                        lnLeaveId = dsLeavMaster.Tables(0).Select("PaidLeave='" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "'")(0).Item("PaidLeaveID")
                    End If

                    If lnLeaveId > 0 Then
                        ' If no structure has been loaded, there is no earlier year to copy from.
                        If dsLeaveStructure.Tables.Count = 0 Then
                            Exit Sub
                        End If

                        ' Only structures strictly before the selected FY count, and a descending
                        ' sort makes row 0 the most recent one. FY values are compared as text.
                        If dsLeaveStructure.Tables(0).Select("StructureEffectiveFY<'" & sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text & "' And PaidLeaveID=" & lnLeaveId.ToString & "", "StructureEffectiveFY DESC").Length > 0 Then
                            Dim dblMonthlyLeaves As Double
                            Dim dblAnnuallyLeaves As Double
                            Dim dblOldConsumedLeaves As Double
                            Dim strAy As String
                            Dim lnYearDifference As Integer
                            Dim strFilterOld As String

                            strFilterOld = "StructureEffectiveFY<'" & sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text & "' And PaidLeaveID=" & lnLeaveId.ToString & ""
                            ' Years between the selected FY and the latest earlier structure come
                            ' from the first four characters of each, e.g. "2024-25" against
                            ' "2021-22" gives 3.
                            lnYearDifference = Val(Convert.ToInt64(Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4)) - Convert.ToInt64(Strings.Left(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY"), 4)))
                            strAy = dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY")
                            dblMonthlyLeaves = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("BalanceLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("BalanceLeaves"))
                            dblAnnuallyLeaves = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves"))

                            sprLeaveStructure_Sheet1.Cells(e.Row, 2).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("CarryForward")) = True, False, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("CarryForward"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 3).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("EncashFlag")) = True, False, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("EncashFlag"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 6).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("LeavesInContinuation")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("LeavesInContinuation"))
                            ' The balance is carried forward only when the copied structure has
                            ' CarryForward set.
                            If sprLeaveStructure_Sheet1.Cells(e.Row, 2).Value = True Then
                                ' Consumption is summed from the leave's own column for AY values
                                ' from the earlier structure's start year up to, but not
                                ' including, the selected year. These are string comparisons on
                                ' four-digit years.
                                dblOldConsumedLeaves = IIf(IsDBNull(dsLeavesUtilised.Tables(0).Compute("Sum([" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "])", "AY >='" & Strings.Left(strAy, 4) & "' And AY <'" & Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4) & "'")) = True, 0, dsLeavesUtilised.Tables(0).Compute("Sum([" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "])", "AY >='" & Strings.Left(strAy, 4) & "' And AY <'" & Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4) & "'"))
                                ' The new balance is this year's annual allowance plus the earlier
                                ' balance, plus one full annual allowance for each skipped year.
                                ' With annual 12, earlier balance 5 and a gap of 3 years: 12 + 5 +
                                ' 2 * 12 = 41.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text) + IIf(lnYearDifference > 1, dblMonthlyLeaves + (lnYearDifference - 1) * dblAnnuallyLeaves, dblMonthlyLeaves)
                                ' Leaves used since the earlier structure are subtracted, and the
                                ' result never goes below zero.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = IIf(Val(sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text) - dblOldConsumedLeaves <= 0, 0, Val(sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text) - dblOldConsumedLeaves)
                            Else
                                ' Without carry-forward, the balance is just this year's annual
                                ' allowance.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text)
                            End If
                        End If
                    End If
                End If
            Case Else
        End Select
    End Sub

    Private Sub sprLeaveStructure_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.EditChange
        blnEmpLeaveStructureChanged = True
        Select Case e.Column
            Case 4
                ' If the annual figure (column 5) is still zero when a monthly figure is entered,
                ' the row is derived from it. For example, 1.5 a month sets annual to 18,
                ' continuation to 1, and balance to 18.
                If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > 0 Then
                    If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text) = 0 Then
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) * 12
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 2).Text = 1
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 3).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text)
                    Else
                        ' The monthly figure is capped at the annual one.
                        If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text) Then
                            MsgBox("Monthly allowed leaves can not be greater than Anually allowed leaves.", MsgBoxStyle.Information)
                            sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text)
                        End If
                    End If
                End If

            Case 6
                ' Continuation is capped at the monthly allowance, but only once a monthly figure
                ' is set.
                If Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text) <> 0 Then
                    If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text) Then
                        MsgBox("No. of leaves continuation in a month should not be greater than leaves allowed in a month.", MsgBoxStyle.Information)
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text)
                    End If
                End If
            Case Else
        End Select
    End Sub
End Class
