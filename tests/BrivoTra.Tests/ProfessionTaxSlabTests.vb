''' <summary>The Karnataka and Andhra Pradesh returns on the slabs the organisation list seeds, with the organisation of FormsOrg picked.</summary>
<Collection("Program")>
Public Class ProfessionTaxSlabTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>The slabs seeded as the organisation list's selection seeds them, both employees in a branch of the state
    ''' and their April salaries, the gross being the head the tax is charged on.</summary>
    Private Shared Sub SeededSlabsAndSalaries(state As String, gross1 As Double, gross2 As Double)
        FormsOrg.Open()
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' GetMethod with Instance and NonPublic finds the private parameterless AddPTSlab, which
        ' Invoke runs with no arguments. If no such method existed, GetMethod would return Nothing
        ' and the call would throw.
        index.GetType().GetMethod("AddPTSlab", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(index, Nothing)
        Dim year = Left(index.cboFinancialYear.Text, 4)
        Exec("Insert Into [Employee Branch Info](DeductorAssesseeNo,BranchName,State) Values(@p0,'B1',@p1)", FormsOrg.AssesseeNo, state)
        Exec("Update [EmployeeInfo] Set Branch='B1' Where DeductorId=@p0", FormsOrg.DeductorId)
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PTApplicable) Values(@p0,@p1,@p2,'GrossSalary','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        ' One insert with two value rows gives employees 1 and 2 their April gross. The working
        ' days and PT columns are left out.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary) Values(@p0,1,@p1,'APR',@p2),(@p0,2,@p1,'APR',@p3)", FormsOrg.AssesseeNo, year, gross1, gross2)
    End Sub

    ''' <summary>The previewed report's slab rows (their second column is the organisation), each by its upper limit.</summary>
    Private Shared Function PreviewedSlabs() As IEnumerable(Of String)
        ' The preview is exported as tab-separated text to a new temp file. Only lines with more
        ' than two fields whose second field is the organisation's assessee number count as slab
        ' rows, and their first field is returned.
        Dim file = IO.Path.GetTempFileName()
        FormsOrg.Previewed().ExportToDisk(CrystalDecisions.Shared.ExportFormatType.Text, file)
        Return IO.File.ReadAllLines(file).Select(Function(l) l.Split(vbTab)).Where(Function(c) c.Length > 2 AndAlso c(1) = CStr(FormsOrg.AssesseeNo)).Select(Function(c) c(0))
    End Function

    <Fact>
    Public Sub KarnatakaPreviewListsTheSlabsTheReturnComputed()
        ' 25000 falls in the open top slab and 24999 in the one below it, so the return comes to
        ' 200.
        SeededSlabsAndSalaries("KARNATAKA", 25000, 24999)
        Main.KARNATAKAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AKarnataka
        Assert.Equal("200", f.txtTotAmt.Text)
        f.btnSave.PerformClick()
        f.btnPreview.PerformClick()
        Assert.Equal({"24999", "Above"}, PreviewedSlabs())
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub KarnatakaReturnListsTheLatestSlabsInForce()
        FormsOrg.Open()
        ' There are two slab sets for the state with different effective dates. The return must
        ' list only the later set, which splits at 24999 and 25000.
        Exec("Insert Into [PT Slabs Details] (DeductorAssesseeNo,FromRs,ToRs,PtPayable,intRowNO,State,PTWEF,SlabCount,SlabPeriod) Values (@p0,'0','14999',0,1,'KARNATAKA',@p1,2,0),(@p0,'15000','Above',200,2,'KARNATAKA',@p1,2,0),(@p0,'0','24999',0,1,'KARNATAKA',@p2,2,0),(@p0,'25000','Above',200,2,'KARNATAKA',@p2,2,0)",
             FormsOrg.AssesseeNo, New Date(2015, 4, 1), New Date(2020, 4, 1))
        Main.KARNATAKAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AKarnataka
        ' Switching months away and back rebuilds the slab rows.
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        Assert.Equal({"Rs.0/- to 24999/-", "Rs.25000/- to Above"}, Enumerable.Range(0, f.SprPFTax_Sheet1.RowCount).Select(Function(r) f.SprPFTax_Sheet1.Cells(r, 0).Text))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub AndhraPradeshReturnChargesAndPrintsTheSeededSlabs()
        ' The seeded slabs charge 18000 and 25000 as the explicit slabs do: one employee in each
        ' taxed slab, for 350.
        SeededSlabsAndSalaries("ANDHRA PRADESH", 18000, 25000)
        Main.AndhraPradeshToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AndhraPradesh
        Assert.Equal({"", "1", "1"}, Enumerable.Range(0, 3).Select(Function(r) f.SprPFTax_Sheet1.Cells(r, 1).Text))
        Assert.Equal("350", f.txtTotAmt.Text)
        f.btnSave.PerformClick()
        f.btnPreview.PerformClick()
        ' The upper limits listed are those of the seeded slabs, in row order.
        Assert.Equal({"15000", "20000", "Above"}, PreviewedSlabs())
        Answering(Sub() f.Close())
    End Sub
End Class
