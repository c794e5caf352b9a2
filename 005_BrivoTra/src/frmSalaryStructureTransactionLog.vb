Imports System.Data.SqlClient

''' <summary>
''' The changes made to the picked organisation's salary heads, oldest first, as the salary structure screen records
''' them in [Salary Structure Transaction Log]: when, the year, by whom, the head, and its settings after and before.
''' Printed as the other report sheets are.
''' </summary>
Public Class frmSalaryStructureTransactionLog

    ' SalaryFlag and DeductionFlag: 1 added, 2 changed, 3 removed.
    Dim strChanges() As String = New String() {"", "Added", "Changed", "Removed"}

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmSalaryStructureTransactionLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtLog As New DataTable
        Dim drLog As DataRow
        Dim blnEarning As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            lblHeading.Text = "Salary Structure Transaction Log - " & Replace(Trim(frmOrganisationIndex.lblOrganisationName.Text), "&", "&&")
            CheckDatabaseConnection()
            Dim adLog As New SqlDataAdapter("Select * From [Salary Structure Transaction Log] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By TransactionDate", cnTpForms)
            adLog.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adLog.Fill(dtLog)
            sprTransactionLog_Sheet1.RowCount = dtLog.Rows.Count
            For intRow As Integer = 0 To dtLog.Rows.Count - 1
                drLog = dtLog.Rows(intRow)
                blnEarning = Trim(drLog("SalaryHead").ToString) <> ""
                sprTransactionLog_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(drLog("TransactionDate")), "", Format(drLog("TransactionDate"), "dd/MM/yyyy HH:mm"))
                sprTransactionLog_Sheet1.Cells(intRow, 1).Text = Trim(drLog("FY").ToString)
                sprTransactionLog_Sheet1.Cells(intRow, 2).Text = drLog("UserName").ToString
                sprTransactionLog_Sheet1.Cells(intRow, 3).Text = IIf(blnEarning, drLog("SalaryHead").ToString, drLog("DeductionHead").ToString)
                sprTransactionLog_Sheet1.Cells(intRow, 4).Text = IIf(blnEarning, "Earning", "Deduction")
                Dim intFlag As Integer = Val(IIf(blnEarning, drLog("SalaryFlag").ToString, drLog("DeductionFlag").ToString))
                sprTransactionLog_Sheet1.Cells(intRow, 5).Text = IIf(intFlag >= 1 And intFlag <= 3, strChanges(intFlag), "")
                sprTransactionLog_Sheet1.Cells(intRow, 6).Text = drLog("strDescription").ToString
                sprTransactionLog_Sheet1.Cells(intRow, 7).Text = drLog("strDescription1").ToString
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmSalaryStructureTransactionLog - Load", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new line.
        strHeader = "/fz""11""/c/fb1Salary Structure Transaction Log" & _
                    "/n/fz""11""/n/c/fb1" & frmOrganisationIndex.lblOrganisationName.Text & "/fz""11""/n/c/fb0"
        PrintSpreadSheet(sprTransactionLog, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
