''' <summary>
''' Shows an employee's full and final settlement statement. The statement is built on
''' sprFinalSettlement by the payment details form (PrepareFullandFinalSettlement), which sets
''' blnFullandFinalReportFromAttendance before it shows this form; here it can be edited (the
''' remark row), printed and exported.
''' </summary>
Public Class frmEmployeeFinalSettelmentForm

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmEmployeeFinalSettelmentForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Opened from the main menu no statement has been prepared, so the sheet stays empty and
        ' the hint tells where a statement is prepared. Opened from the payment details the
        ' statement is already on the sheet.
        If blnFullandFinalReportFromAttendance = False Then
            sprFinalSettlement.ActiveSheet.RowCount = 0
        End If
        ShowState()
    End Sub

    Private Sub frmEmployeeFinalSettelmentForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ShowState()
    End Sub

    ''' <summary>
    ''' Title with the organisation and employee of the statement on the sheet; the hint shows
    ''' only while the sheet is empty.
    ''' </summary>
    Private Sub ShowState()
        Dim blnHasStatement As Boolean = sprFinalSettlement.ActiveSheet.RowCount > 0
        lblInfo.Visible = Not blnHasStatement
        btnPrint.Enabled = blnHasStatement
        btnExport.Enabled = blnHasStatement
        If blnHasStatement Then
            lblTitle.Text = "Full & Final Settlement Statement of " & sprFinalSettlement.ActiveSheet.Cells(1, 1).Text & " (" & sprFinalSettlement.ActiveSheet.Cells(0, 1).Text & ")"
        Else
            lblTitle.Text = "Full & Final Settlement Statement"
        End If
    End Sub

    ''' <summary>
    ''' Organisation name as the other printouts build it: the last name only follows a middle
    ''' name.
    ''' </summary>
    Private Function OrganisationName() As String
        Dim strName As String = ""
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            strName = UCase(frmOrganisationIndex.txtFirstName.Text)
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                strName = strName & " " & UCase(frmOrganisationIndex.txtMiddleName.Text)
                If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                    strName = strName & " " & UCase(frmOrganisationIndex.txtLastName.Text)
                End If
            End If
        End If
        Return Trim(strName)
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        Select Case TPFormMain.LicenseType
            Case TPFormMain.License_Type.DEMO_EXPIRED
                MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Northwind Softworks" & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
        End Select
        If sprFinalSettlement.ActiveSheet.RowCount = 0 Then Exit Sub
        ' In the header, /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres,
        ' and /n starts a new line.
        strHeader = "/fz""14""/fb1/cFull & Final Settlement Statement" & "/n" & "/fz""11""/n" & "/c/fb1" & OrganisationName() & "/fz""11""/n" & "/c/fb0" & "/n"
        TPFormMain.PrintSpreadSheet(sprFinalSettlement, strHeader, "Generated On:" & Date.Now())
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Select Case TPFormMain.LicenseType
            Case TPFormMain.License_Type.DEMO_EXPIRED
                MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Northwind Softworks" & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
        End Select
        If sprFinalSettlement.ActiveSheet.RowCount = 0 Then Exit Sub
        ExportoExcel(sprFinalSettlement)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
