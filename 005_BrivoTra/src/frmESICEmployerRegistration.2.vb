' Maximizes the form when it loads, applies themed background images taken from another form when
' theming is on, then prefills the employer name, address and contact fields from the organisation
' form's current control values before calling LoadForm.
Partial Public Class frmESICEmployerRegistration
    Inherits System.Windows.Forms.Form

    Private Sub frmESICEmployerRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = True

        ' When the flag is off, the controls keep their designer images.
        If TPFormMain.blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.btnSave.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.btnPreview.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.btnPrint.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        End If

        ' The name parts are joined with single spaces, so an empty middle name leaves a double
        ' space. The same text becomes the factory name.
        lblDeductorName.Text = frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text
        txtFactoryName.Text = lblDeductorName.Text
        ' The " , " separator is added even when a part is empty, so "A" and "" give "A , ".
        txtAddr1.Text = frmOrganisationIndex.txtAddress1.Text & " , " & frmOrganisationIndex.txtAddress2.Text
        txtAddr2.Text = frmOrganisationIndex.txtAddress3.Text & " , " & frmOrganisationIndex.txtAddress4.Text
        txtAddr3.Text = frmOrganisationIndex.cboCity.Text & " , " & frmOrganisationIndex.cboState.Text
        txtTelephoneNo.Text = frmOrganisationIndex.txtPhone.Text
        txtDistrict.Text = frmOrganisationIndex.txtDistrict.Text
        txtEmailAddr.Text = frmOrganisationIndex.txtEmail.Text

        LoadForm()

    End Sub
End Class
