Imports System.Data.SqlClient

''' <summary>
''' PF bulk file creation: the text file for registering, in bulk on the EPFO portal, the PF members
''' who joined in a month. One line per member, fields joined by "#~#" as in the ECR file
''' (frmPFeReturn), in the order of the grid's columns: UAN, previous member ID, name, dates of
''' birth and joining, gender, father's/husband's name and relation, mobile, e-mail, nationality,
''' wages, qualification, marital status, international worker with country and passport, the
''' disability flags, and the bank, PAN and Aadhaar KYC with the names as per each. The grid is
''' filled from [EmployeeInfo], [DeductorBankDetails] and the month's [Monthly Salary Details];
''' nothing is stored.
''' </summary>
Public Class frmPFFileCreation
    ReadOnly strMonths() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmPFFileCreation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnCreateFile.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        cboFY.Items.Clear()
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        cboFY.SelectedIndex = 0
        ' Selecting the month fills the grid.
        cboMonth.SelectedIndex = 0
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged, cboFY.SelectedIndexChanged
        If cboMonth.SelectedIndex = -1 Or cboFY.SelectedIndex = -1 Then Exit Sub
        LoadMembers()
    End Sub

    ''' <summary>
    ''' The PF members whose joining date (dd/MM/yyyy) falls in the month, with their bank account
    ''' (first row of DeductorBankDetails for the employee) and the month's wages.
    ''' </summary>
    Private Sub LoadMembers()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim intYear As Integer = Val(Strings.Left(cboFY.Text, 4)) + IIf(cboMonth.SelectedIndex >= 9, 1, 0)
            Dim intMonth As Integer = (cboMonth.SelectedIndex + 3) Mod 12 + 1
            Dim dtMembers As New DataTable
            StrSql = "Select IsNull(A.UAN,'') As UAN,Replace(IsNull(LTrim(RTrim(A.FirstName)),'')+' '+IsNull(LTrim(RTrim(A.MiddleName)),'')+' '+IsNull(LTrim(RTrim(A.LastName)),''),'  ',' ') As FullName," & _
                     "IsNull(A.DOB,'') As DOB,A.JoinDate,IsNull(A.Sex,'') As Sex,IsNull(A.FatherName,'') As FatherName,IsNull(A.CellNo,'') As CellNo,IsNull(A.EMail,'') As EMail," & _
                     "IsNull(A.MaritalStatus,'') As MaritalStatus,IsNull(A.PAN,'') As PAN,IsNull(A.AadhaarNo,'') As AadhaarNo,IsNull(A.AadhaarName,'') As AadhaarName," & _
                     "IsNull((Select Top 1 AccountNo From [DeductorBankDetails] Where AssesseeNo=A.AssesseeNo),'') As AccountNo," & _
                     "IsNull((Select Top 1 IFSCCode From [DeductorBankDetails] Where AssesseeNo=A.AssesseeNo),'') As IFSCCode," & _
                     "IsNull((Select Top 1 Round(GrossSalary,0) From [Monthly Salary Details] Where EmployeeID=A.EmployeeId And DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Left(SalMonth,3))=@Month),0) As Wages " & _
                     "From [EmployeeInfo] A Where A.DeductorId=@DeductorId " & _
                     "And A.EmployeeId In (Select EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=@DedAssNo And PFApplicable=1) " & _
                     "And A.JoinDate Is Not Null And LTrim(RTrim(Replace(A.JoinDate,'/',''))) <> '' " & _
                     "And Month(Convert(DateTime,A.JoinDate,103))=@MonthNo And Year(Convert(DateTime,A.JoinDate,103))=@YearNo Order By FullName"
            Dim sqlDA As New SqlDataAdapter(StrSql, cnTpForms)
            With sqlDA.SelectCommand.Parameters
                .AddWithValue("@DeductorId", intDeductorId)
                .AddWithValue("@DedAssNo", intDeductorAssesseeNo)
                .AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
                .AddWithValue("@Month", strMonths(cboMonth.SelectedIndex))
                .AddWithValue("@MonthNo", intMonth)
                .AddWithValue("@YearNo", intYear)
            End With
            sqlDA.Fill(dtMembers)

            sprMembers_Sheet1.RowCount = dtMembers.Rows.Count
            sprMembers_Sheet1.ClearRange(0, 0, sprMembers_Sheet1.RowCount, sprMembers_Sheet1.ColumnCount, True)
            For i As Integer = 0 To dtMembers.Rows.Count - 1
                With dtMembers.Rows(i)
                    Dim strName As String = .Item("FullName").ToString
                    Dim strValues() As String = {.Item("UAN").ToString, "", strName, .Item("DOB").ToString, .Item("JoinDate").ToString,
                        UCase(Strings.Left(.Item("Sex").ToString, 1)), .Item("FatherName").ToString, "F", .Item("CellNo").ToString, .Item("EMail").ToString,
                        "Indian", .Item("Wages").ToString, "", UCase(Strings.Left(.Item("MaritalStatus").ToString, 1)), "N", "", "", "", "", "N", "N", "N", "N",
                        .Item("AccountNo").ToString, .Item("IFSCCode").ToString, IIf(.Item("AccountNo").ToString = "", "", strName),
                        .Item("PAN").ToString, IIf(.Item("PAN").ToString = "", "", strName), .Item("AadhaarNo").ToString, .Item("AadhaarName").ToString}
                    For c As Integer = 0 To strValues.Length - 1
                        sprMembers_Sheet1.Cells(i, c).Text = strValues(c)
                    Next
                End With
            Next
        Catch ex As Exception
            LogError(ex.Message, "LoadMembers", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The file's lines: each row with a name, its cells trimmed and joined by "#~#" (no separator
    ''' after the last field).
    ''' </summary>
    Private Function FileLines() As List(Of String)
        Dim lstLines As New List(Of String)
        For i As Integer = 0 To sprMembers_Sheet1.RowCount - 1
            If Trim(sprMembers_Sheet1.Cells(i, 2).Text) <> "" Then
                Dim strFields(sprMembers_Sheet1.ColumnCount - 1) As String
                For c As Integer = 0 To sprMembers_Sheet1.ColumnCount - 1
                    strFields(c) = Trim(sprMembers_Sheet1.Cells(i, c).Text)
                Next
                lstLines.Add(String.Join("#~#", strFields))
            End If
        Next
        Return lstLines
    End Function

    Private Sub btnCreateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateFile.Click
        Try
            Dim lstLines As List(Of String) = FileLines()
            If lstLines.Count = 0 Then
                MsgBox("No member joined in " & cboMonth.Text & ".", MsgBoxStyle.Information)
                Exit Sub
            End If
            SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.FileName = "BulkMembers_" & cboMonth.Text & "_" & Strings.Left(cboFY.Text, 4)
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            System.IO.File.WriteAllLines(SaveFileDialog1.FileName, lstLines.ToArray)
            MsgBox("File Generated Succesfully")
        Catch ex As Exception
            LogError(ex.Message, "btnCreateFile_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Printed from the grid through PrintSpreadSheet, which refuses an expired demo.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintSpreadSheet(sprMembers, "PF Members Joined in " & cboMonth.Text & " F.Y. " & cboFY.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
