''' <summary>
''' The organisation's salary structure (year range and pay heads) saved from its menu item, and the report of the
''' changes made to its heads.
''' </summary>
<Collection("Program")>
Public Class SalaryStructureTests
    ''' <summary>
    ''' The main form's default instance; the structure, weekly wages and log screens open from its
    ''' menu items.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub SalaryStructureSavesTheYearRangeAndHeadsGivesEachHeadItsColumnAndLogsTheChanges()
        FormsOrg.Open()
        ' The first four characters of the organisation's financial-year text are the year key
        ' that the structure tables are filtered by.
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        Assert.Empty(Answering(Sub() Main.SalaryStructToolStripMenuItem.PerformClick()))
        Dim f = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        Assert.Equal("Basic Pay*", f.sprEarnings_Sheet1.Cells(0, 0).Text) ' a new structure starts with it
        ' Picking HRA and adding it makes it the second earning, after Basic Pay*.
        f.lstPredefinedHeads.SelectedItem = "HRA"
        f.btnAddEarning.PerformClick()
        ' The first deduction row shares its stored row with the first earning, Basic Pay*.
        f.sprDeductions_Sheet1.Cells(0, 0).Text = "Canteen"
        ' Setting these week days must give WED–TUE in the year range and make intWeekstartFrom 3.
        f.cboWeekStartFrom.Text = "WED"
        f.cboWeekEndAt.Text = "TUE"
        Assert.Equal({"Salary Structure saved successfully."}, Answering(Sub() f.btnSave.PerformClick()))

        ' Joins the starting month and both week days with '|', so a single comparison checks all
        ' three stored values.
        Assert.Equal("APR|WED|TUE", Scalar("Select StartingYear + '|' + WeekStartFrom + '|' + WeekEndAt From [Deductor FY Range Info] Where DeductorAssesseeNo=@p0 And FinancialYear=@p1", FormsOrg.AssesseeNo, year))
        Assert.Equal(3, BrivoTra.TPFormMain.intWeekstartFrom)
        ' The n-th earning and the n-th deduction share a row, as the pay sheet reads them.
        Dim heads = From r In Rows("Select SalaryDetails,DeductionDetails,PFApplicable From [Deductor Salary Structure] Where AssesseeNo=@p0 And DeductorId=@p1 And FinancialYear=@p2 Order By AllDedNo", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
                    Select r(0) & "/" & r(1) & "/" & CBool(r(2))
        ' Rows are read in AllDedNo order. Basic Pay* is paired with Canteen and has PF
        ' applicable; HRA has no deduction and PF false.
        Assert.Equal({"Basic Pay*/Canteen/True", "HRA//False"}, heads)
        ' Each head has its column where salaries and the pay scale keep one a head.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Monthly Salary Details] Where [Basic Pay*] > 0 Or [HRA] > 0 Or [Canteen] > 0")))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Deductor Salray Detail] Where [Basic Pay*] > 0 Or [HRA] > 0 Or [Canteen] > 0")))

        ' A head changed and one removed are logged as such.
        f.sprEarnings_Sheet1.Cells(1, 2).Value = True
        ' Clearing Canteen's text removes the deduction, while ticking column 2 on HRA's row
        ' changes that head. The next save logs both changes.
        f.sprDeductions_Sheet1.Cells(0, 0).Text = ""
        Answering(Sub() f.btnSave.PerformClick())
        ' Each log row gives whichever head is set, together with its flag. The first save logs
        ' Basic Pay*, Canteen and HRA as 1, and the second logs HRA as 2 and Canteen as 3. The log
        ' screen shows 1 as Added and 3 as Removed.
        Assert.Equal("Basic Pay*:1,Canteen:1,HRA:1,HRA:2,Canteen:3",
                     String.Join(",", From r In Rows("Select IsNull(SalaryHead,DeductionHead),IsNull(SalaryFlag,DeductionFlag) From [Salary Structure Transaction Log] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo) Select r(0) & ":" & r(1)))
        f.Close()
    End Sub

    <Fact>
    Public Sub WeeklyWagesCountWeeksFromTheDayTheYearRangeStartsThem()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The year range and the structure are inserted directly, without the structure screen,
        ' with weeks running from Wednesday to Tuesday.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOF,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End',1,'WED','TUE')", FormsOrg.AssesseeNo, year)
        Exec("Insert Into [Deductor Salary Structure] (AssesseeNo,DeductorId,FinancialYear,SalaryDetails,DeductionDetails) Values (@p0,@p1,@p2,'Basic Pay*','Canteen')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        Main.mnuWeeklyPaymentDetails.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmWeeklyPaymentDetails
        ' Choosing May makes the screen work out its first week from the stored start day.
        Answering(Sub() f.cboMonth.Text = "MAY")
        Dim first As New Date(CInt(year), 5, 1)
        ' Goes back (DayOfWeek − Wednesday + 7) Mod 7 days from 1 May. For example, if 1 May is a
        ' Friday (5), then (5 − 3 + 7) Mod 7 = 2, which gives 29 April.
        Assert.Equal(Format(first.AddDays(-((first.DayOfWeek - DayOfWeek.Wednesday + 7) Mod 7)), "ddd,dd-MMM-yyyy"), f.lblDateFrom.Text) ' the week of the 1st, from its Wednesday
        Assert.Equal(3, BrivoTra.TPFormMain.intWeekstartFrom)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TransactionLogListsThePickedOrganisationsHeadChangesAndPrintsThem()
        FormsOrg.Open()
        ' The 2 May HRA row is inserted before the 1 May Canteen row, so the screen's order cannot
        ' come from insertion alone.
        Exec("Insert Into [Salary Structure Transaction Log] (DeductorAssesseeNo,FY,TransactionDate,UserName,SalaryHead,SalaryFlag,strDescription) Values (@p0,'2026','2026-05-02 10:00','admin','HRA',1,'Paid: Monthly')", FormsOrg.AssesseeNo)
        Exec("Insert Into [Salary Structure Transaction Log] (DeductorAssesseeNo,FY,TransactionDate,UserName,DeductionHead,DeductionFlag,strDescription) Values (@p0,'2026','2026-05-01 10:00','admin','Canteen',3,'Deducted: Monthly')", FormsOrg.AssesseeNo)
        ' This row belongs to the next assessee number and must not be listed.
        Exec("Insert Into [Salary Structure Transaction Log] (DeductorAssesseeNo,FY,TransactionDate,UserName,SalaryHead,SalaryFlag) Values (@p0,'2026','2026-05-03 10:00','admin','Other Org Head',1)", FormsOrg.AssesseeNo + 1)
        Main.TransactionLogToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSalaryStructureTransactionLog
        Dim sheet = f.sprTransactionLog_Sheet1
        ' Only the picked organisation's two rows are shown.
        Assert.Equal(2, sheet.RowCount)
        ' The 1 May row comes first. Its deduction flag 3 is shown as Removed, and its date is
        ' shown day first.
        Assert.Equal({"01/05/2026 10:00", "Canteen", "Deduction", "Removed"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 3).Text, sheet.Cells(0, 4).Text, sheet.Cells(0, 5).Text})
        Assert.Equal({"HRA", "Earning", "Added", "Paid: Monthly"}, {sheet.Cells(1, 3).Text, sheet.Cells(1, 4).Text, sheet.Cells(1, 5).Text, sheet.Cells(1, 6).Text})
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html") ' no printer here: the pages go to a file
        ' Deleting the file first means the check below reads only this print's output.
        File.Delete(printed)
        ' The second argument presses OK on the print settings dialog that the print button opens.
        Answering(Sub() f.btnPrint.PerformClick(), Sub(d) DirectCast(d, BrivoTra.frmSheetPrintSettings).btnOK.PerformClick())
        Assert.Contains("Canteen", File.ReadAllText(printed))
        f.Close()
    End Sub

    Private Shared Function Rows(sql As String, ParamArray values() As Object) As List(Of Object())
        Dim result As New List(Of Object())
        Using con = Open(), cmd As New SqlClient.SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim v(r.FieldCount - 1) As Object
                    r.GetValues(v)
                    result.Add(v)
                End While
            End Using
        End Using
        Return result
    End Function
End Class
