' Handlers for the toolbar picture boxes on the deductee index form. The delete handler confirms
' with the user, asks whether transaction rows go too, and may run an extra check dialog. It then
' finds every table with an AssesseeNo, DeducteeAssesseeNo or DeducteeID column through
' INFORMATION_SCHEMA, runs one batch of deletes per key over cnTpForms, and reloads the list. The
' other handlers forward to the SMS marking handler, start external calculators, or show the About
' and calendar forms.
#Region "Imports"
Imports System.Data.SqlClient
#End Region
Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

#Region "menu right now"
    ''' <summary>
    ''' Needs intDeducteeAssesseeNo and intDeducteeId to already hold the keys of the selected row,
    ''' because the deletes use those fields rather than reading the list item.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Cursor = Cursors.WaitCursor
        Dim SqlDaTemp As New SqlClient.SqlDataAdapter
        Dim intChoice As Integer
        Dim blnDeleteTransactionData As Boolean
        Dim DsSelectedColumns As New DataSet
        ' Column 4 holding the placeholder text means the list shows no real entry, so it is
        ' treated the same as having no selection.
        If lstAssesseeDisplay.Items.Count = 0 OrElse lstAssesseeDisplay.SelectedItems.Count = 0 OrElse lstAssesseeDisplay.Items(lstAssesseeDisplay.SelectedItems(0).Index).SubItems(4).Text = "<No entries found for selected criteria>" Then
            If frmOrganisationIndex.blnDeducteeStatus = True Then MsgBox("Select Deductee", MsgBoxStyle.Information) Else MsgBox("Select Purhchaser", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If MsgBox("This will delete the details completely for " & Me.lstAssesseeDisplay.Items(lstAssesseeDisplay.SelectedItems(0).Index).SubItems(4).Text & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' OkCancel (1) plus AbortRetryIgnore (2) gives 3, the same value as YesNoCancel, so the
        ' box shows Yes, No and Cancel. Information adds 64 for the icon. Yes keeps transaction
        ' rows and No removes them.
        intChoice = MsgBox("Yes - Delete only " & Me.lstAssesseeDisplay.Items(lstAssesseeDisplay.SelectedItems(0).Index).SubItems(4).Text & "'s data & not TDS Transaction details." & vbCrLf & "No - Delete " & Me.lstAssesseeDisplay.Items(lstAssesseeDisplay.SelectedItems(0).Index).SubItems(4).Text & "'s data along with TDS Transaction details (if any)", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.AbortRetryIgnore)
        If intChoice = MsgBoxResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf intChoice = MsgBoxResult.Yes Then
            blnDeleteTransactionData = False
        ElseIf intChoice = MsgBoxResult.No Then
            blnDeleteTransactionData = True
        End If
        'FINAL CHECK BEFORE PROCEEDING
        If DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If ExitWithoutDeletion Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        'FINAL CHECK BEFORE PROCEEDING
        If blnDeleteTransactionData = True Then
            ' Upper makes the column match ignore case, so tables that spell the column
            ' differently are still found.
            StrSql = "Select Column_name 'ColumnName',Table_name From INFORMATION_SCHEMA.COLUMNS Where Upper(Column_name) In ('ASSESSEENO','DEDUCTEEASSESSEENO','DEDUCTEEID') Order By Table_name,Column_name"
        Else
            ' Leaving out the computation details table is what keeps TDS transaction rows when
            ' the user picks Yes.
            StrSql = "Select Column_name 'ColumnName',Table_name From INFORMATION_SCHEMA.COLUMNS Where Upper(Column_name) In ('ASSESSEENO','DEDUCTEEASSESSEENO','DEDUCTEEID') And Table_name <> 'TDS Other Than Salary Computation Details' Order By Table_name,Column_name"
        End If
        SqlDaTemp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' Column 1 of each row is Table_name. DataTable.Select compares strings without regard to
        ' case by default, so the 'AssesseeNo' filter below finds the same rows as 'ASSESSEENO'.
        SqlDaTemp.Fill(DsSelectedColumns, "Table&FieldCollection")
        Dim SqlUpdate As String
        Dim X As Integer
        SqlUpdate = ""

        ' Builds one statement per matching table, joined by line breaks. For example, three
        ' tables give three DELETEs sent in a single ExecuteNonQuery.
        For X = 0 To DsSelectedColumns.Tables(0).Select("ColumnName='ASSESSEENO'").Length - 1
            If SqlUpdate = "" Then
                SqlUpdate = "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='AssesseeNo'")(X)(1) & "] Where AssesseeNo=" & intDeducteeAssesseeNo.ToString & ""
            Else
                SqlUpdate = SqlUpdate & vbCrLf & "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='AssesseeNo'")(X)(1) & "] Where AssesseeNo=" & intDeducteeAssesseeNo.ToString & ""
            End If

        Next
        ' An empty batch is skipped. A CommandTimeout of 0 lets a long delete run without a time
        ' limit.
        If SqlUpdate <> "" Then
            SqlCmdTPForms = New SqlClient.SqlCommand(SqlUpdate, cnTpForms)
            SqlCmdTPForms.CommandTimeout = 0
            SqlCmdTPForms.ExecuteNonQuery()
        End If

        SqlUpdate = ""
        For X = 0 To DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeAssesseeNo'").Length - 1
            If SqlUpdate = "" Then
                SqlUpdate = "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeAssesseeNo'")(X)(1) & "] Where DeducteeAssesseeNo=" & intDeducteeAssesseeNo.ToString & ""
            Else
                SqlUpdate = SqlUpdate & vbCrLf & "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeAssesseeNo'")(X)(1) & "] Where DeducteeAssesseeNo=" & intDeducteeAssesseeNo.ToString & ""
            End If

        Next
        If SqlUpdate <> "" Then
            SqlCmdTPForms = New SqlClient.SqlCommand(SqlUpdate, cnTpForms)
            SqlCmdTPForms.CommandTimeout = 0
            SqlCmdTPForms.ExecuteNonQuery()
        End If
        SqlUpdate = ""

        ' DeducteeID rows are keyed by intDeducteeId, not by the assessee number used in the two
        ' passes above.
        For X = 0 To DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeID'").Length - 1
            If SqlUpdate = "" Then
                SqlUpdate = "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeID'")(X)(1) & "] Where DeducteeID=" & intDeducteeId.ToString & ""
            Else
                SqlUpdate = SqlUpdate & vbCrLf & "Delete From [" & DsSelectedColumns.Tables(0).Select("ColumnName='DeducteeID'")(X)(1) & "] Where DeducteeID=" & intDeducteeId.ToString & ""
            End If

        Next
        If SqlUpdate <> "" Then
            SqlCmdTPForms = New SqlClient.SqlCommand(SqlUpdate, cnTpForms)
            SqlCmdTPForms.CommandTimeout = 0
            SqlCmdTPForms.ExecuteNonQuery()
        End If
        ' Rebuilds the list so the deleted entry no longer appears.
        LoadAssesseeList()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        mnuMarkForSMS_Click(sender, e)
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' A missing executable is ignored silently because errors are resumed.
        On Error Resume Next
        Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        On Error Resume Next
        ' Passes the financial year, ENTERPRIZE, and LIC_VERSION for either licensed type or Demo
        ' otherwise, as space-separated arguments.
        Shell(Application.StartupPath & "\TaxPro Calc.exe " & frmOrganisationIndex.cboFinancialYear.Text & " ENTERPRIZE " & IIf((LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.LIC_VER), "LIC_VERSION", "Demo"), AppWinStyle.NormalFocus)
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        ' About is modal, so the BringToFront after ShowDialog runs only once the dialog has
        ' closed.
        If frmAbout.Visible = True Then
            frmAbout.BringToFront()
        Else
            frmAbout.DefInstance.ShowDialog()
            frmAbout.BringToFront()
        End If
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        ' The calendar is shown modeless, so a second click just raises the open window.
        If frmCalendar.Visible = True Then
            frmCalendar.BringToFront()
        Else
            frmCalendar.Show()
            frmCalendar.BringToFront()
        End If

    End Sub
#End Region

End Class
