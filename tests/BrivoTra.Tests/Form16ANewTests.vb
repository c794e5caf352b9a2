Imports BrivoTra

''' <summary>Form No. 16A certificates of the test organisation (see Org) for one of its deductees.</summary>
<Collection("Program")>
Public Class Form16ANewTests

    Public Sub New()
        ' The shared organisation is made ready. Deductee 801 is added only when the deductor has
        ' no deductee at all.
        Org.Ready()
        If CInt(Scalar("Select Count(*) From [DeducteeInfo] Where DeductorId=@p0", DeductorId)) = 0 Then
            Exec("Insert Into [DeducteeInfo] (DeductorId,DeducteeId,Name,PAN,Address1,City,PIN) Values (@p0,801,'Bharat Traders','AABCB1234C','5 Market Road','Pune','411001')", DeductorId)
        End If
        ' Every test starts with no certificates for the deductor, so the first one saved gets
        ' number 1.
        Exec("Delete From [FormNo16New] Where DeductorId=@p0", DeductorId)
    End Sub

    ''' <summary>The form from the menu with a certificate for the deductee filled in, not yet saved.</summary>
    Private Function Entered(from As String, [to] As String) As frmForm16Anew
        RunMenu("Form16AFY1011ToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmForm16Anew
        Answering(Sub() f.btnNew.PerformClick())
        ' Selects the deductee added in the constructor, by its id.
        f.cboDeductee.SelectedValue = 801L
        f.cboAssessmentYear.SelectedIndex = 0
        f.mskPeriodFrom.Text = from
        f.mskPeriodTo.Text = [to]
        f.txtAmountInWords.Text = "Rupees Five Thousand Only"
        Return f
    End Function

    <Fact>
    Public Sub CertificateIsSavedAndPrintedThroughTheBulkForm()
        Dim f = Entered("01/04/2025", "30/06/2025")
        ' The address is built from Address1, City and PIN joined with commas.
        Assert.Equal("5 Market Road, Pune, 411001", f.txtDeducteeAddr.Text)
        Assert.Contains("Certificate No. 1 saved.", Press(f.btnSave))
        Assert.Equal("AABCB1234C", Scalar("Select DeducteePAN From [FormNo16New] Where DeductorId=@p0 And SrNo=1 And DeducteeId=801 And PeriodTo='30/06/2025'", DeductorId))
        Assert.Equal("Bharat Traders", f.sprCertificates_Sheet1.Cells(0, 1).Text)

        ' Print opens the bulk form instead of printing the one certificate.
        Press(f.btnPrint)
        Dim bulk = Global.BrivoTra.My.MyProject.Forms.frmBulk16AForm
        Assert.True(bulk.Visible)
        Answering(Sub() bulk.cboPeriod.SelectedIndex = 0)
        Press(bulk.cmdBulPreviewPrint)
        ' The report reads the certificates put into [ReportFormNo16New].
        Assert.Equal("Rupees Five Thousand Only", Scalar("Select AmountInWords From [ReportFormNo16New] Where DeducteeName='Bharat Traders' And PeriodFrom='01/04/2025'"))
        Assert.IsType(Of Form16AA)(FormsOrg.Previewed())
    End Sub

    <Fact>
    Public Sub CertificateClickedInTheListIsChangedInPlaceAndDeleted()
        Dim f = Entered("01/07/2025", "30/09/2025")
        Press(f.btnSave)
        Answering(Sub() f.btnNew.PerformClick())
        ' A click on row 0, column 1 of the certificate list loads that certificate back into the
        ' form.
        Raise(f, "sprCertificates_CellClick", New FarPoint.Win.Spread.CellClickEventArgs(0, 1))
        Assert.Equal("30/09/2025", f.mskPeriodTo.Text)
        f.mskPeriodTo.Text = "31/12/2025"
        ' Saving keeps number 1, so the change replaces the row instead of adding a second one.
        Assert.Contains("Certificate No. 1 saved.", Press(f.btnSave))
        Assert.Equal("31/12/2025", Scalar("Select PeriodTo From [FormNo16New] Where DeductorId=@p0", DeductorId)) ' one row, changed
        ' Delete asks for confirmation, which is answered Yes here.
        Answering(Sub() f.btnDelete.PerformClick(), answer:="Yes")
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo16New] Where DeductorId=@p0", DeductorId)))
    End Sub

    <Fact>
    Public Sub CertificateWithoutDeducteeOrWithAPeriodEndingBeforeItStartsIsRefused()
        ' The period from 01/10 to 30/09 ends before it starts, so it is refused. The deductee
        ' check is then met by clearing the selection.
        Dim f = Entered("01/10/2025", "30/09/2025")
        Assert.Contains("The period starts after it ends.", Press(f.btnSave))
        f.cboDeductee.SelectedIndex = -1
        Assert.Contains("Select the deductee.", Press(f.btnSave))
        ' Neither refused save wrote a row.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [FormNo16New] Where DeductorId=@p0", DeductorId)))
    End Sub
End Class
