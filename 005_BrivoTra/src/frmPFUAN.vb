Imports System.Data.SqlClient

''' <summary>
''' PF KYC details: the UAN and the KYC documents (Aadhaar with the name as per Aadhaar, and PAN) of
''' the organisation's PF members, kept in [EmployeeInfo] (UAN, AadhaarNo, AadhaarName, PAN), which
''' the ECR reads. Members are the employees with PF applicable in [Employee PFVPF Details]. The list
''' is printed from the grid.
''' </summary>
Public Class frmPFUAN

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmPFUAN_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        LoadKYCDetails()
    End Sub

    ''' <summary>
    ''' One row per PF member; the EmployeeId is kept in the first cell's Tag for the save.
    ''' </summary>
    Private Sub LoadKYCDetails()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dtMembers As New DataTable
            StrSql = "Select A.EmployeeId,IsNull(A.EmpID,'') As EmpID,Replace(IsNull(LTrim(RTrim(A.FirstName)),'')+' '+IsNull(LTrim(RTrim(A.MiddleName)),'')+' '+IsNull(LTrim(RTrim(A.LastName)),''),'  ',' ') As FullName," & _
                     "IsNull(A.UAN,'') As UAN,IsNull(A.AadhaarNo,'') As AadhaarNo,IsNull(A.AadhaarName,'') As AadhaarName,IsNull(A.PAN,'') As PAN From [EmployeeInfo] A " & _
                     "Where A.DeductorId=@DeductorId And A.EmployeeId In (Select EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=@DedAssNo And PFApplicable=1) Order By FullName"
            Dim sqlDA As New SqlDataAdapter(StrSql, cnTpForms)
            sqlDA.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlDA.SelectCommand.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlDA.Fill(dtMembers)
            sprKYC_Sheet1.RowCount = dtMembers.Rows.Count
            For i As Integer = 0 To dtMembers.Rows.Count - 1
                sprKYC_Sheet1.Cells(i, 0).Text = dtMembers.Rows(i)("EmpID").ToString
                sprKYC_Sheet1.Cells(i, 0).Tag = dtMembers.Rows(i)("EmployeeId")
                sprKYC_Sheet1.Cells(i, 1).Text = dtMembers.Rows(i)("FullName").ToString
                sprKYC_Sheet1.Cells(i, 2).Text = dtMembers.Rows(i)("UAN").ToString
                sprKYC_Sheet1.Cells(i, 3).Text = dtMembers.Rows(i)("AadhaarNo").ToString
                sprKYC_Sheet1.Cells(i, 4).Text = dtMembers.Rows(i)("AadhaarName").ToString
                sprKYC_Sheet1.Cells(i, 5).Text = dtMembers.Rows(i)("PAN").ToString
            Next
        Catch ex As Exception
            LogError(ex.Message, "LoadKYCDetails", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checks a row: a UAN has 12 digits, an Aadhaar No. 12 digits and a PAN is 5 letters, 4 digits
    ''' and a letter; blank values pass. Returns the message for the first fault, or "".
    ''' </summary>
    Private Function CheckRow(ByVal iRow As Integer) As String
        Dim strUAN As String = Trim(sprKYC_Sheet1.Cells(iRow, 2).Text)
        Dim strAadhaar As String = Trim(sprKYC_Sheet1.Cells(iRow, 3).Text)
        Dim strPAN As String = UCase(Trim(sprKYC_Sheet1.Cells(iRow, 5).Text))
        If strUAN <> "" And Not (strUAN.Length = 12 And strUAN Like "############") Then Return "UAN must have 12 digits"
        If strAadhaar <> "" And Not (strAadhaar.Length = 12 And strAadhaar Like "############") Then Return "Aadhaar No. must have 12 digits"
        If strPAN <> "" And Not strPAN Like "[A-Z][A-Z][A-Z][A-Z][A-Z]####[A-Z]" Then Return "PAN is not valid"
        Return ""
    End Function

    ''' <summary>
    ''' Writes every row back to its employee in one batch; nothing is written while any row has a
    ''' fault.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            For i As Integer = 0 To sprKYC_Sheet1.RowCount - 1
                Dim strFault As String = CheckRow(i)
                If strFault <> "" Then
                    MsgBox(strFault & " : " & sprKYC_Sheet1.Cells(i, 1).Text, MsgBoxStyle.Information)
                    sprKYC_Sheet1.SetActiveCell(i, 2)
                    Exit Sub
                End If
            Next
            Me.Cursor = Cursors.WaitCursor
            sqlCmdTPForms = New SqlCommand
            StrSql = ""
            For i As Integer = 0 To sprKYC_Sheet1.RowCount - 1
                StrSql = StrSql & vbCrLf & "Update [EmployeeInfo] Set UAN=@UAN" & i & ",AadhaarNo=@AadhaarNo" & i & ",AadhaarName=@AadhaarName" & i & ",PAN=@PAN" & i & " Where EmployeeId=@EmployeeId" & i & " And DeductorId=@DeductorId"
                With sqlCmdTPForms.Parameters
                    .AddWithValue("@UAN" & i, Trim(sprKYC_Sheet1.Cells(i, 2).Text))
                    .AddWithValue("@AadhaarNo" & i, Trim(sprKYC_Sheet1.Cells(i, 3).Text))
                    .AddWithValue("@AadhaarName" & i, Trim(sprKYC_Sheet1.Cells(i, 4).Text))
                    .AddWithValue("@PAN" & i, UCase(Trim(sprKYC_Sheet1.Cells(i, 5).Text)))
                    .AddWithValue("@EmployeeId" & i, sprKYC_Sheet1.Cells(i, 0).Tag)
                End With
            Next
            If StrSql <> "" Then
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            MsgBox("Data Saved", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Printed from the grid through PrintSpreadSheet, which refuses an expired demo.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintSpreadSheet(sprKYC, "PF KYC Details - " & frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
