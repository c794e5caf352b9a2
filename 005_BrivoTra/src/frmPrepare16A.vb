''' <summary>
''' Dialog that stores the user's choice of annual, monthly or quarterly certificate generation in
''' shared flags on TPFormMain. Each option's Click handler sets its own flag to 1 and zeroes the
''' other two. OK accepts the choice only if some flag is nonzero: it then sets blnCheckCertificate
''' True and closes the dialog. Cancel closes the dialog without changing any flag.
''' </summary>
Public Class frmPrepare16A

    ''' <summary>
    ''' Only the clicked button raises Click, so each handler also clears the flags of the other
    ''' two options.
    ''' </summary>
    Private Sub optAnnually_Click(sender As Object, e As EventArgs) Handles optAnnually.Click
        If Me.optAnnually.Checked = True Then
            TPFormMain.intAnnualy = 1
            TPFormMain.intMonthly = 0
            TPFormMain.intQuarterly = 0
        Else
            ' Reached only if Click fires while this button is unchecked, and the other two flags
            ' are left as they were.
            TPFormMain.intAnnualy = 0
        End If
    End Sub

    Private Sub optMonthly_Click(sender As Object, e As EventArgs) Handles optMonthly.Click
        If Me.optMonthly.Checked = True Then
            TPFormMain.intMonthly = 1
            TPFormMain.intAnnualy = 0
            TPFormMain.intQuarterly = 0
        Else
            TPFormMain.intMonthly = 0
        End If
    End Sub

    Private Sub optQuarterly_Click(sender As Object, e As EventArgs) Handles optQuarterly.Click
        If Me.optQuarterly.Checked = True Then
            TPFormMain.intQuarterly = 1
            TPFormMain.intAnnualy = 0
            TPFormMain.intMonthly = 0
        Else
            TPFormMain.intQuarterly = 0
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' With all three flags at 0, no option was chosen, so blnCheckCertificate is cleared and
        ' the dialog stays open for another try.
        If TPFormMain.intAnnualy = 0 And TPFormMain.intMonthly = 0 And TPFormMain.intQuarterly = 0 Then
            TPFormMain.blnCheckCertificate = False
            MsgBox("Please select the criteria to generate certificates", MsgBoxStyle.Information)
            Exit Sub
        Else
            TPFormMain.blnCheckCertificate = True
        End If
        TPFormMain.blnCheckCertificate = True
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPrepare16A_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
