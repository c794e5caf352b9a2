''' <summary>
''' Tools > Letter Formats: lists the letter formats the program prints and opens the chosen one.
''' The appointment letter is frmAppointmentLetterFormat (Appointment.rpt); the increment letter
''' is set and printed from the pay scale sheet, which needs the employees' pay, so it is not
''' listed here.
''' </summary>
Public Class frmEnterPrizeLetterFormat

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmEnterPrizeLetterFormat_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lstLetterFormats.Items.Clear()
        lstLetterFormats.Items.Add("Appointment Letter")
        lstLetterFormats.SelectedIndex = 0
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click, lstLetterFormats.DoubleClick
        Select Case lstLetterFormats.Text
            Case "Appointment Letter"
                If frmAppointmentLetterFormat.Visible Then
                    frmAppointmentLetterFormat.BringToFront()
                Else
                    frmAppointmentLetterFormat.MdiParent = Me.MdiParent
                    frmAppointmentLetterFormat.Show()
                    frmAppointmentLetterFormat.BringToFront()
                End If
        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
