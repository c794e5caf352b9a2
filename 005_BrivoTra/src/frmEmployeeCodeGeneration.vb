Imports System.Data.SqlClient
''' <summary>
''' HR > Employee Code Generation: how a new employee's code is built (frmEmployeeIndex
''' GenerateEmployeeCodeDynamically). Type 1 uses one setting for all organisations, in
''' [Common Employee Code Generation Settings]; type 2 one per organisation, in
''' [Organisation Wise Code Generation Settings]. Each setting lists the code parts in order,
''' which are included, and the number of digits of the running number.
''' </summary>
Public Class frmEmployeeCodeGeneration

    ''' <summary>
    ''' The part names are the Case labels of the generator; a name it does not know would add
    ''' nothing to the code.
    ''' </summary>
    Friend Shared ReadOnly CodeParts() As String = {"Group Code", "Organisation Code", "Branch Code", "Department Code", "Designation Code", "Level Code", "Employement Type Code"}

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmEmployeeCodeGeneration_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            CheckDatabaseConnection()
            ' ExecuteScalar returns the first column of the first row, or Nothing when the table
            ' is empty. Any result other than 2, including empty, null or 1, shows the common
            ' setting.
            sqlCmdTPForms = New SqlCommand("Select CodeGenerationType From [Employee Code Generation Type]", cnTpForms)
            Dim objType As Object = sqlCmdTPForms.ExecuteScalar
            sqlCmdTPForms = Nothing
            If Not (objType Is Nothing OrElse IsDBNull(objType)) AndAlso CInt(objType) = 2 Then
                optOrganisationWise.Checked = True
            Else
                optCommon.Checked = True
            End If
            ' Load calls LoadSettings itself, because optCommon_CheckedChanged reloads only while
            ' the form is visible.
            LoadSettings()
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEmployeeCodeGeneration - Load", True)
        End Try
    End Sub

    Private Sub optCommon_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optCommon.CheckedChanged
        ' CheckedChanged fires both when optCommon gains its check and when it loses it. A switch
        ' between the two options therefore reloads either way.
        If Me.Visible Then LoadSettings()
    End Sub

    Private Sub LoadSettings()
        Dim tblSettings As New DataTable
        Dim adSettings As SqlDataAdapter
        ' The starting number and reset flag belong only to the common setting. The
        ' organisation-wise table has no such columns, so these fields are disabled for it.
        txtStartingCode.Enabled = optCommon.Checked
        chkResetFlag.Enabled = optCommon.Checked
        lblOrganisation.Text = IIf(optCommon.Checked, "All organisations", strDeductorName)
        CheckDatabaseConnection()
        If optCommon.Checked Then
            ' The aliases give both queries the column names IDField and NoOfDigitsInCode, so
            ' ShowSettings can read either result. The organisation-wise query has no
            ' StartingEmployeeCode, and ShowSettings checks for that with Columns.Contains.
            adSettings = New SqlDataAdapter("Select IdField As IDField,IncludeField,StartingEmployeeCode,NoOfDigitsInCode,ResetFlag From [Common Employee Code Generation Settings] Order By SrNo", cnTpForms)
        Else
            adSettings = New SqlDataAdapter("Select IDField,IncludeField,NoOfdigitInCode As NoOfDigitsInCode From [Organisation Wise Code Generation Settings] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By SrNo", cnTpForms)
            adSettings.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        End If
        adSettings.Fill(tblSettings)
        ShowSettings(tblSettings)
    End Sub

    Private Sub ShowSettings(ByVal tblSettings As DataTable)
        lstCodeParts.Items.Clear()
        ' These defaults stay on screen when no rows are stored: start 1, digits 0, no reset.
        txtStartingCode.Text = "1"
        txtNoOfDigits.Text = "0"
        chkResetFlag.Checked = False
        For Each drPart As DataRow In tblSettings.Rows
            ' Only known part names are listed, and each only once. Rows arrive in SrNo order, so
            ' the saved order comes back. For example, stored rows "Branch Code", "Group Code" and
            ' an unknown name give Branch, then Group, then the other five parts unchecked.
            If Array.IndexOf(CodeParts, drPart("IDField").ToString) >= 0 And Not lstCodeParts.Items.Contains(drPart("IDField").ToString) Then
                ' A null IncludeField lists the part unchecked.
                lstCodeParts.Items.Add(drPart("IDField").ToString, IIf(IsDBNull(drPart("IncludeField")), False, drPart("IncludeField")))
            End If
        Next
        ' Parts missing from the stored rows are listed after them, not included.
        For Each strPart As String In CodeParts
            If Not lstCodeParts.Items.Contains(strPart) Then lstCodeParts.Items.Add(strPart, False)
        Next
        If tblSettings.Rows.Count > 0 Then
            Dim drFirst As DataRow = tblSettings.Rows(0)
            ' Digits, starting number and reset flag are taken from the first row only.
            ' SaveSettings writes the same values on every row.
            txtNoOfDigits.Text = IIf(IsDBNull(drFirst("NoOfDigitsInCode")), 0, drFirst("NoOfDigitsInCode")).ToString
            If tblSettings.Columns.Contains("StartingEmployeeCode") Then
                txtStartingCode.Text = IIf(IsDBNull(drFirst("StartingEmployeeCode")), 1, drFirst("StartingEmployeeCode")).ToString
                chkResetFlag.Checked = IIf(IsDBNull(drFirst("ResetFlag")), False, drFirst("ResetFlag"))
            End If
        End If
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MovePart(-1)
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MovePart(1)
    End Sub

    Private Sub MovePart(ByVal intStep As Integer)
        Dim intIndex As Integer = lstCodeParts.SelectedIndex
        ' Nothing happens with no selection or at the ends of the list. For example, the top item
        ' with step -1 gives 0 + -1 < 0, so the move stops.
        If intIndex = -1 OrElse intIndex + intStep < 0 OrElse intIndex + intStep >= lstCodeParts.Items.Count Then Exit Sub
        Dim objPart As Object = lstCodeParts.Items(intIndex)
        ' The check state is read before the removal and set again at the new index. Otherwise the
        ' moved part would lose its check.
        Dim blnChecked As Boolean = lstCodeParts.GetItemChecked(intIndex)
        lstCodeParts.Items.RemoveAt(intIndex)
        lstCodeParts.Items.Insert(intIndex + intStep, objPart)
        lstCodeParts.SetItemChecked(intIndex + intStep, blnChecked)
        ' The moved part stays selected, so repeated clicks keep moving the same part.
        lstCodeParts.SelectedIndex = intIndex + intStep
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If blnAdminLevel = False Then
                MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' An organisation is needed only for the organisation-wise setting.
            If optOrganisationWise.Checked And intDeductorAssesseeNo = 0 Then
                MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The digits must be numeric and from 0 to 17. For example, "18" or "4a" is refused.
            If Not IsNumeric(txtNoOfDigits.Text) OrElse Val(txtNoOfDigits.Text) < 0 Or Val(txtNoOfDigits.Text) > 17 Then
                MsgBox("The number of digits must be from 0 to 17.", MsgBoxStyle.Information)
                txtNoOfDigits.Focus()
                Exit Sub
            End If
            ' The starting number is checked only for the common setting, the only one that stores
            ' it.
            If optCommon.Checked And (Not IsNumeric(txtStartingCode.Text) OrElse Val(txtStartingCode.Text) < 0) Then
                MsgBox("Enter the starting employee number.", MsgBoxStyle.Information)
                txtStartingCode.Focus()
                Exit Sub
            End If
            SaveSettings()
            ' The home screen reads the type when it loads, only with feature 1; the open one is
            ' told here on the same terms.
            If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(Convert.ToInt16(1).ToString()) & "'").Length > 0 Then
                ' 1 means common and 2 means organisation-wise, the same values that SaveSettings
                ' writes to the type table.
                frmOrganisationIndex.EmployeeCodeGenerationType = IIf(optCommon.Checked, 1, 2)
            End If
            MsgBox("Employee code generation settings saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmEmployeeCodeGeneration - btnSave_Click", True)
        End Try
    End Sub

    Friend Sub SaveSettings()
        CheckDatabaseConnection()
        ' The type table is emptied and then given one row, so the ExecuteScalar in Load reads the
        ' latest type.
        sqlCmdTPForms = New SqlCommand("Delete From [Employee Code Generation Type]" & vbCrLf & _
                                       "Insert Into [Employee Code Generation Type] (CodeGenerationType) Values (@CodeGenerationType)", cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@CodeGenerationType", IIf(optCommon.Checked, 1, 2))
        sqlCmdTPForms.ExecuteNonQuery()
        If optCommon.Checked Then
            ' The common setting deletes all its rows. The organisation-wise setting deletes only
            ' this organisation's rows and leaves other organisations' settings in place.
            sqlCmdTPForms = New SqlCommand("Delete From [Common Employee Code Generation Settings]", cnTpForms)
        Else
            sqlCmdTPForms = New SqlCommand("Delete From [Organisation Wise Code Generation Settings] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        End If
        sqlCmdTPForms.ExecuteNonQuery()
        ' One row is written per listed part, in screen order, with SrNo counting from 1. The
        ' load's Order By SrNo rebuilds this order. For example, the third listed part gets SrNo
        ' 3.
        For intPart As Integer = 0 To lstCodeParts.Items.Count - 1
            If optCommon.Checked Then
                ' The generator reads the starting number, digits and reset flag from the first
                ' row, so every row carries them.
                sqlCmdTPForms = New SqlCommand("Insert Into [Common Employee Code Generation Settings] (StartingEmployeeCode,NoOfDigitsInCode,ResetFlag,IdField,IncludeField,SrNo)" & _
                                               " Values (@StartingEmployeeCode,@NoOfDigits,@ResetFlag,@IDField,@IncludeField,@SrNo)", cnTpForms)
                ' Val then CLng rounds a decimal entry. For example, "12.7" gives 12.7 from Val
                ' and 13 from CLng.
                sqlCmdTPForms.Parameters.AddWithValue("@StartingEmployeeCode", CLng(Val(txtStartingCode.Text)))
                sqlCmdTPForms.Parameters.AddWithValue("@ResetFlag", chkResetFlag.Checked)
            Else
                sqlCmdTPForms = New SqlCommand("Insert Into [Organisation Wise Code Generation Settings] (DeductorAssesseeNo,NoOfdigitInCode,IDField,IncludeField,SrNo)" & _
                                               " Values (@DeductorAssesseeNo,@NoOfDigits,@IDField,@IncludeField,@SrNo)", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            End If
            sqlCmdTPForms.Parameters.AddWithValue("@SrNo", intPart + 1)
            sqlCmdTPForms.Parameters.AddWithValue("@NoOfDigits", CLng(Val(txtNoOfDigits.Text)))
            sqlCmdTPForms.Parameters.AddWithValue("@IDField", lstCodeParts.Items(intPart).ToString)
            ' Unchecked parts are saved too, with IncludeField false, so their position in the
            ' order is kept.
            sqlCmdTPForms.Parameters.AddWithValue("@IncludeField", lstCodeParts.GetItemChecked(intPart))
            sqlCmdTPForms.ExecuteNonQuery()
        Next
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
