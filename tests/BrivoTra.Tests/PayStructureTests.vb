Imports System.Reflection

''' <summary>The employees' pay structure: a month's pay saved from the menu's form, and the pay scale panel.</summary>
<Collection("Program")>
Public Class PayStructureTests

    <Fact>
    Public Sub MonthsPayStructureListsTheEmployeesWithTheirPayHeads()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The year row makes the organisation's year start in APR, and the test expects the month
        ' box to open on it. The year is the first four characters of the organisation list's year
        ' text, and every insert here keys on that value.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End','1','Monday','Sunday')", FormsOrg.AssesseeNo, year)
        ' These are two salary heads for the year. The test expects them as the labels of sheet
        ' columns 6 and 7, in the order inserted.
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails) Values(@p0,@p1,@p2,'Basic Pay*'),(@p0,@p1,@p2,'HRA')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        ' The menu item is expected to open the pay structure form with no message shown while it
        ' loads.
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.ToolStripMenuItem8.PerformClick()))
        Dim f = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
        Dim sheet = f.sprPaymentStructure_Sheet1
        Assert.Equal("APR", f.cboMonth.Text)
        ' Row 0 is employee 1 with APR in column 3, and row 1 is employee 2. The employees come
        ' from the organisation that FormsOrg.Open prepares.
        Assert.Equal({"1", "APR", "2"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 3).Text, sheet.Cells(1, 0).Text})
        Assert.Equal({"Basic Pay*", "HRA"}, {sheet.Columns(6).Label, sheet.Columns(7).Label})
        ' The form is closed inside Answering, so a message raised on closing is answered and does
        ' not stop the test.
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub PayScaleIsAppliedToEveryListedEmployeeOnlyOnceARangeIsDefinedAndPicked()
        ' The form is built with New and never shown. Its Load does not run, so its scale list and
        ' sheet start empty and are filled by hand below.
        NewDatabase()
        Dim f As New BrivoTra.frmEmployeepayStructure()
        ' With no scale range listed yet, the apply-to-all item must refuse and report that no
        ' ranges are defined.
        Assert.Contains("Pay Scale Ranges are not defined.", Org.Raise(f, "AppyPayScaleToAllToolStripMenuItem_Click", EventArgs.Empty))
        f.cboPayScaleRange.Items.Add("Grade A:10000-20000") ' as the form's load lists the organisation's scales
        With f.sprPaymentStructure_Sheet1
            ' Fourteen columns reach columns 10 and 12, which the asserts read. Rows 0 and 1 carry
            ' employee numbers 7 and 8 with codes E7 and E8. Row 2 has no employee and is not
            ' checked.
            .RowCount = 3 : .ColumnCount = 14
            .Cells(0, 0).Text = "7" : .Cells(0, 1).Text = "E7"
            .Cells(1, 0).Text = "8" : .Cells(1, 1).Text = "E8"
        End With
        ' The column that receives the modifying user is a private field that is otherwise unset
        ' here. Setting it to 10 by reflection lets the last assert find the login name in column
        ' 10.
        f.GetType().GetField("intSalaryModifiedByColumn", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, 10)
        ' With a range now listed, the item gets past the empty-list check. Its messages are not
        ' checked.
        Org.Raise(f, "AppyPayScaleToAllToolStripMenuItem_Click", EventArgs.Empty)
        ' Pressing OK while SelectedIndex is still -1 must be refused with the request to pick a
        ' range.
        Assert.Contains("Please select the Pay Scale Range.", Org.Raise(f, "btnScaleOK_Click", EventArgs.Empty))
        f.cboPayScaleRange.SelectedIndex = 0
        ' With the only range picked, OK applies it to every row that has an employee.
        Org.Raise(f, "btnScaleOK_Click", EventArgs.Empty)
        With f.sprPaymentStructure_Sheet1
            ' Each filled row keeps the range text in the Tag of row header cell 1 and is marked
            ' changed in column 12. The login user name goes into column 10, the column set by
            ' reflection above.
            Assert.Equal({"Grade A:10000-20000", "Grade A:10000-20000"}, {CStr(.RowHeader.Cells(0, 1).Tag), CStr(.RowHeader.Cells(1, 1).Tag)})
            Assert.Equal({"Modified / Changed", "Modified / Changed"}, {.Cells(0, 12).Text, .Cells(1, 12).Text})
            Assert.Equal(BrivoTra.TPFormMain.strLoginUserName, .Cells(1, 10).Text)
        End With
        ' The form was created with New rather than taken from My.Forms, so the test disposes of
        ' it itself.
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EmployeesPickedAsOneBlockAreAllAdded()
        NewDatabase()
        Dim f As New BrivoTra.frmEmployeepayStructure()
        ' The private branch column is given index 10, inside the 14 columns set next, so the add
        ' has a branch column in the pay sheet.
        f.GetType().GetField("intBranchColumn", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, 10)
        f.sprPaymentStructure_Sheet1.ColumnCount = 14
        With f.sprAmployeeMasterList_Sheet1 ' as Add Employees lists them
            .RowCount = 3
            For r = 0 To 2
                ' Row r of the master list holds number 7+r, code E(7+r) and name Emp (7+r), so
                ' the rows are 7, 8 and 9.
                .Cells(r, 0).Text = CStr(7 + r) : .Cells(r, 1).Text = "E" & (7 + r) : .Cells(r, 2).Text = "Emp " & (7 + r)
            Next
            ' The first two rows picked with one drag: one selection of two rows.
            .GetType().GetMethod("AddSelection", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.sprAmployeeMasterList_Sheet1, New Object() {0, -1, 2, -1})
        End With
        ' The reflection call above adds a single selection that starts at row 0 and spans 2 rows,
        ' with -1 standing for all columns. Add must copy every row in that one range, not just
        ' its first row.
        Org.Raise(f, "btnAdd_Click", EventArgs.Empty)
        With f.sprPaymentStructure_Sheet1
            ' Employees 7 and 8 are copied into rows 0 and 1. Employee 9 was outside the
            ' selection, so row 2 stays empty.
            Assert.Equal({"7", "8", ""}, {.Cells(0, 0).Text, .Cells(1, 0).Text, .Cells(2, 0).Text})
        End With
        f.Dispose()
    End Sub

    ''' <summary>The basic, HRA and Conveyance Allowance that the increment to MAY saves for employee 1 (basic 5000 on
    ''' the scale 5000-100-6000, HRA applicable as given), with the slabs that the given insert writes for @p0, the organisation.</summary>
    Private Shared Function PayAfterIncrement(slabs As String, Optional hraApplicable As Object = 1) As Double()
        FormsOrg.Open()
        ' The salary structure screen must open from the menu without any message.
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.SalaryStructToolStripMenuItem.PerformClick()))
        Dim heads = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        ' HRA and then Conveyance Allowance are each picked from the predefined list and added as
        ' earnings. The final selects read these heads as columns of Deductor Salray Detail.
        For Each head In {"HRA", "Conveyance Allowance"}
            heads.lstPredefinedHeads.SelectedItem = head
            heads.btnAddEarning.PerformClick()
        Next
        ' The heads are saved before the salary row below is inserted, because that row and the
        ' final reads use the head columns.
        Answering(Sub() heads.btnSave.PerformClick())
        heads.Close()
        Dim fy = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text
        Dim year = Left(fy, 4)
        ' On the scale 5000-100-6000, one step of 100 from a basic of 5000 gives 5100, the basic
        ' every caller expects.
        Exec("Insert Into [Pay Scales List](DeductorAssesseeNo,PayScaleName,Payscale) Values(@p0,'S1','5000-100-6000')", FormsOrg.AssesseeNo)
        ' This is employee 1's APR row: basic 5000 on scale S1, increment due MAY of the year, and
        ' the HRA flag as passed in. The flag is DBNull for the never-set case.
        Exec("Insert Into [Deductor Salray Detail](DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],PayScaleRange,IncremenrDuration,HRAApplicable) Values(@p0,@p1,1,@p2,'APR',0,5000,'S1',@p3,@p4)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year, "MAY-" & year, hraApplicable)
        ' The caller's slab statements run last, with @p0 bound to the organisation's assessee
        ' number.
        Exec(slabs, FormsOrg.AssesseeNo)
        Dim f As New BrivoTra.frmEmployeepayStructure()
        ' The increment runs for MAY of the year with both heads in the first list and an empty
        ' second list, passing 31/5 and 01/5 of the year and the value 1. No message may appear.
        Assert.Empty(Answering(Sub() f.UpdatePayStructureAccordingToIncrement("MAY", fy, New ArrayList From {"HRA", "Conveyance Allowance"}, New ArrayList(), "31/5/" & year, 1, "01/5/" & year)))
        ' This reads basic, HRA and Conveyance Allowance, in that order, from the MAY row. CDbl
        ' throws on a Null, so each head must be saved, with 0 where nothing is paid.
        Dim saved = (From c In {"Basic Pay*", "HRA", "Conveyance Allowance"} Select CDbl(Scalar("Select [" & c & "] From [Deductor Salray Detail] Where DeductorId=@p0 And EmployeeId=1 And MonthName='MAY'", FormsOrg.DeductorId))).ToArray()
        f.Dispose()
        Return saved
    End Function

    ''' <summary>
    ''' The new basic of 5100 falls in HRA's 0-20000 band, so 700 is paid. It is below Conveyance
    ''' Allowance's 10000 floor, and no other row exists, so 0 is paid.
    ''' </summary>
    <Fact>
    Public Sub AnIncrementPaysNothingForAHeadWhoseSlabsHaveNoBandForTheNewBasic()
        ' HRA 700 on a basic of 0 to 20000; Conveyance Allowance 400 only on a basic of 10000 to 20000
        Assert.Equal({5100.0, 700.0, 0.0}, PayAfterIncrement("Insert Into [Allowance Slabs](DeductorAssesseeNo,SlabAlliwance,SlabOnAllowance,SlabDate,RowNo,AllFrom,AllTo,AllPayable,MaxSlabCount) Values(@p0,'HRA','Basic Pay*','2000-04-01',1,0,20000,700,1),(@p0,'Conveyance Allowance','Basic Pay*','2000-04-01',1,10000,20000,400,1)"))
    End Sub

    ''' <summary>
    ''' For 5100, HRA's first band holds and its AND condition 5100 &gt; 1000 holds too, giving 700.
    ''' Conveyance Allowance's first band holds, so its OR holds as well, giving 400. Neither head's
    ''' second band, from 20001, applies.
    ''' </summary>
    <Fact>
    Public Sub AnIncrementPaysASlabRowWhoseBandAndAlternateConditionHold()
        ' HRA 700 on a basic of 0 to 20000 when the basic is above 1000, else 900 from 20001 on;
        ' Conveyance Allowance 400 on a basic of 0 to 20000 or when the basic is above 1000, else 600
        Assert.Equal({5100.0, 700.0, 400.0}, PayAfterIncrement("Insert Into [Allowance Slabs](DeductorAssesseeNo,SlabAlliwance,SlabOnAllowance,SlabDate,RowNo,AllFrom,AllTo,AllPayable,MaxSlabCount,AlternateCodnBoleanOperator,AlternateFormula,AlternateCompareOperator,OtherCompareValue) Values(@p0,'HRA','Basic Pay*','2000-04-01',1,0,20000,700,2,'AND','Basic Pay*','>',1000),(@p0,'HRA','Basic Pay*','2000-04-01',2,20001,99999,900,2,Null,Null,Null,Null),(@p0,'Conveyance Allowance','Basic Pay*','2000-04-01',1,0,20000,400,2,'OR','Basic Pay*','>',1000),(@p0,'Conveyance Allowance','Basic Pay*','2000-04-01',2,20001,99999,600,2,Null,Null,Null,Null)"))
    End Sub

    ''' <summary>
    ''' Both slabs cover 5100. Because the flag is DBNull, HRA comes out 0, while Conveyance
    ''' Allowance still pays 400 and the row is still saved.
    ''' </summary>
    <Fact>
    Public Sub AnIncrementIsSavedForAnEmployeeWhoseHraFlagWasNeverSet()
        ' HRA 700 and Conveyance Allowance 400 on a basic of 0 to 20000; no HRA without the flag
        Assert.Equal({5100.0, 0.0, 400.0}, PayAfterIncrement("Insert Into [Allowance Slabs](DeductorAssesseeNo,SlabAlliwance,SlabOnAllowance,SlabDate,RowNo,AllFrom,AllTo,AllPayable,MaxSlabCount) Values(@p0,'HRA','Basic Pay*','2000-04-01',1,0,20000,700,1),(@p0,'Conveyance Allowance','Basic Pay*','2000-04-01',1,0,20000,400,1)", DBNull.Value))
    End Sub

    <Fact>
    Public Sub AnIncrementByBranchPaysTheTopSlabForABasicAboveItsBand()
        ' The features table is shared by the whole program. The row is added just before the run
        ' and removed in Finally, so later tests in the collection never see branch slabs.
        Dim features = BrivoTra.TPFormMain.FeaturesCollection.Tables(0)
        Dim feature = features.NewRow()
        feature("FeatureID") = BrivoTra.TPFormMain.EncryptString("2") ' slabs defined by branch
        features.Rows.Add(feature)
        Try
            ' In Pune, HRA 300 on a basic of 0 to 3000 and 700 from 3001 on; Conveyance Allowance 400 on 0 to 20000
            Assert.Equal({5100.0, 700.0, 400.0}, PayAfterIncrement("Update [EmployeeInfo] Set Branch='Pune' Where EmployeeId=1; Insert Into [Allowance Slabs](DeductorAssesseeNo,SlabAlliwance,SlabOnAllowance,SlabDate,RowNo,AllFrom,AllTo,AllPayable,MaxSlabCount,Branch) Values(@p0,'HRA','Basic Pay*','2000-04-01',1,0,3000,300,2,'Pune'),(@p0,'HRA','Basic Pay*','2000-04-01',2,3001,5000,700,2,'Pune'),(@p0,'Conveyance Allowance','Basic Pay*','2000-04-01',1,0,20000,400,1,'Pune')"))
        Finally
            features.Rows.Remove(feature)
        End Try
    End Sub

    <Fact>
    Public Sub ApplyingTheFormulaeByBranchPaysTheTopSlabForABasicAboveItsBand()
        FormsOrg.Open()
        Dim f As New BrivoTra.frmEmployeepayStructure()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' As the month's load lays out the sheet: salary in column 8, branch in 9, HRA applicable in 10
        For Each field In New Dictionary(Of String, Object) From {{"intSalaryColumn", 8}, {"intBranchColumn", 9}, {"intHRAApplicable", 10}, {"strMonthEndDate", "31/05/2025"}}
            ' The form is never loaded, so these private fields are set by reflection. The month
            ' end date is given as dd/MM/yyyy text.
            f.GetType().GetField(field.Key, flags).SetValue(f, field.Value)
        Next
        ' The slab table is built in memory with the same column names and types that the
        ' Allowance Slabs inserts above use.
        Dim slabs As New DataTable()
        For Each c In {"SlabAlliwance", "SlabOnAllowance", "Branch", "AlternateCodnBoleanOperator", "AlternateFormula", "AlternateCompareOperator"}
            slabs.Columns.Add(c, GetType(String))
        Next
        slabs.Columns.Add("SlabDate", GetType(Date))
        For Each c In {"RowNo", "MaxSlabCount"}
            slabs.Columns.Add(c, GetType(Integer))
        Next
        For Each c In {"AllFrom", "AllTo", "AllPayable", "OtherCompareValue"}
            slabs.Columns.Add(c, GetType(Double))
        Next
        ' In Pune, Conveyance Allowance 300 on a basic of 0 to 3000 and 700 from 3001 on
        For Each band In {({1, 0, 3000, 300}), ({2, 3001, 5000, 700})}
            ' Each of the two Pune bands for Conveyance Allowance is one row with a max slab count
            ' of 2.
            Dim r = slabs.NewRow()
            r("SlabAlliwance") = "Conveyance Allowance" : r("SlabOnAllowance") = "Basic Pay*" : r("Branch") = "Pune" : r("SlabDate") = New Date(2000, 4, 1)
            r("RowNo") = band(0) : r("AllFrom") = band(1) : r("AllTo") = band(2) : r("AllPayable") = band(3) : r("MaxSlabCount") = 2
            slabs.Rows.Add(r)
        Next
        ' The formulae table has its columns but no rows, so only the slabs can produce the
        ' allowance.
        Dim formulae As New DataTable()
        For Each c In {"Allowance", "Branch", "Formula", "PercentContributionOn"}
            formulae.Columns.Add(c, GetType(String))
        Next
        formulae.Columns.Add("FormulaDate", GetType(Date))
        formulae.Columns.Add("PercentContribution", GetType(Double))
        ' The tables are added to the form's private PaySlab and PayFormula data sets, not passed
        ' as arguments.
        DirectCast(f.GetType().GetField("PaySlab", flags).GetValue(f), DataSet).Tables.Add(slabs)
        DirectCast(f.GetType().GetField("PayFormula", flags).GetValue(f), DataSet).Tables.Add(formulae)
        With f.sprPaymentStructure_Sheet1
            ' There is one employee row with 11 columns. Column 6 is Basic Pay* with 5100, column
            ' 7 is Conveyance Allowance, and column 9 holds Pune, the branch column set above.
            .RowCount = 1 : .ColumnCount = 11
            .Columns(6).Label = "Basic Pay*" : .Columns(7).Label = "Conveyance Allowance"
            .Cells(0, 0).Text = "1" : .Cells(0, 6).Text = "5100" : .Cells(0, 9).Text = "Pune"
        End With
        Dim features = BrivoTra.TPFormMain.FeaturesCollection.Tables(0)
        Dim feature = features.NewRow()
        feature("FeatureID") = BrivoTra.TPFormMain.EncryptString("2") ' slabs defined by branch
        features.Rows.Add(feature)
        Try
            ' The calculation is invoked for row 0 with 0 and 0.0 as its other arguments. The
            ' basic of 5100 is above the 3001-5000 band, and the top band's 700 is expected in
            ' column 7.
            f.GetType().GetMethod("CaculateAllowance", flags).Invoke(f, New Object() {0, 0, 0.0})
            Assert.Equal("700", f.sprPaymentStructure_Sheet1.Cells(0, 7).Text)
        Finally
            ' The feature row is removed and the form disposed even when the assert fails, so
            ' shared state does not leak into other tests.
            features.Rows.Remove(feature)
            f.Dispose()
        End Try
    End Sub
End Class
