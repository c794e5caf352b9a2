Imports System.Reflection

''' <summary>The shift rotation form, as the attendance register reads the rotations it saves and assigns.</summary>
<Collection("Program")>
Public Class ShiftRotationTests

    ''' <summary>An organisation with two shifts and one employee, and the form opened from its menu item.</summary>
    Private Shared Function OpenForm() As BrivoTra.frmShiftRotation
        ' Each test starts from a new database, so the two shifts and the one employee inserted
        ' below are the only ones the form can list.
        NewDatabase()
        ' The form reads the organisation from these shared fields, and the rows below use the
        ' same numbers (DeductorId 3, AssesseeNo 5), so the form finds them.
        BrivoTra.TPFormMain.intDeductorId = 3
        BrivoTra.TPFormMain.intDeductorAssesseeNo = 5
        BrivoTra.TPFormMain.strFinancialYear = "2025"
        ' Morning is ShiftID 1 and Night is ShiftID 2; the second test checks RotationDetails for
        ' ShiftID 1, the Morning shift left after the edit.
        Exec("Insert Into [ShiftMaster] (DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode) Values (5,'Main',1,'Morning','M'),(5,'Main',2,'Night','N')")
        Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,FirstName,EmpID,Branch) Values (3,7,'ASHA','E7','Main')")
        Dim forms = BrivoTra.My.MyProject.Forms
        ' A disposed default instance is created afresh on its next access through My.Forms, so
        ' the menu below loads a new form.
        forms.frmShiftRotation.Dispose() ' one a failed test left open
        forms.frmOrganisationIndex.strAccessUserLevel = "ADMIN"
        forms.frmOrganisationIndex.blnWorkInitialised = False
        Dim main = forms.frmTaxProMainForm
        ' The menu handler is private, so it is found by reflection (its name as spelled) and
        ' invoked with the main form as sender.
        Dim menu = GetType(BrivoTra.frmTaxProMainForm).GetMethod("ShiftRotattionCOntrolToolStripMenuItem_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        Answering(Sub() menu.Invoke(main, {main, EventArgs.Empty}))
        Return forms.frmShiftRotation
    End Function

    ''' <summary>Types a fixed pattern of the given shifts of branch Main (as picking them from the list fills a row).</summary>
    Private Shared Sub EnterPattern(f As BrivoTra.frmShiftRotation, name As String, ParamArray shifts() As String)
        ' Any code other than "M" is entered as Night. For example, ("M", "N") fills row 0 with
        ' Main/Morning/M and row 1 with Main/Night/N, and the rows give the order of the rotation.
        f.cboRotationPattern1.Text = name
        f.cboRotationPeriod.SelectedIndex = 0
        For i = 0 To shifts.Length - 1
            f.sprShiftRotation_Sheet1.Cells(i, 0).Text = "Main"
            f.sprShiftRotation_Sheet1.Cells(i, 1).Text = If(shifts(i) = "M", "Morning", "Night")
            f.sprShiftRotation_Sheet1.Cells(i, 2).Text = shifts(i)
        Next
    End Sub

    <Fact>
    Public Sub WeeklyRotationAssignedToTheListedEmployeeGivesTheRegisterItsShiftEachWeek()
        Dim f = OpenForm()
        Assert.Equal("ASHA", f.sprAssignShift_Sheet1.Cells(0, 1).Text)
        EnterPattern(f, "Day Night", "M", "N")
        ' An empty result means the save raised no message, and NoOfShift 2 counts the two rows
        ' that EnterPattern typed.
        Assert.Empty(Answering(Sub() f.btnSaveFixedRotation.PerformClick()))
        Assert.Equal(2, CInt(Scalar("Select NoOfShift From [RotationMaster] Where DeductorAssesseeNo=5 And PatternName='Day Night'")))

        ' From Tuesday 1 April 2025, starting with the night shift.
        f.cboRotationPatternList.SelectedIndex = f.cboRotationPatternList.FindStringExact("Day Night")
        ' Index 1 is the pattern's second shift, Night, so the rotation starts on nights; the
        ' assignment shows this as "2-N", the shift's place in the pattern and its code.
        f.cboRotationPatternStartShiftList.SelectedIndex = 1
        f.mskRotationEffectiveDate.Text = "01/04/2025"
        Answering(Sub() f.btnAssignRotationPatternToGroup.PerformClick())
        Assert.Equal("Day Night", f.sprAssignShift_Sheet1.Cells(0, 3).Text)
        Assert.Equal("2-N", f.sprAssignShift_Sheet1.Cells(0, 4).Text)

        ' What the register reads of the employee's rotation, and the shift it gives each week.
        Dim lnRotationID = Scalar("Select RotationID From [EmployeeShiftDetails] Where DeductorAssesseeNo=5 And EmployeeID=7")
        ' These stored values are the same ones the register passes to its loader, so the loop
        ' below checks what the register would show.
        Dim dtRotation = Scalar("Select RDate From [EmployeeShiftDetails] Where EmployeeID=7")
        Dim intCurrentShift = Scalar("Select CurrentShift From [EmployeeShiftDetails] Where EmployeeID=7")
        ' The register is built directly rather than through My.Forms, so it is disposed here at
        ' the end.
        Dim reg As New BrivoTra.frmAttendanceRegister()
        Dim load = GetType(BrivoTra.frmAttendanceRegister).GetMethod("LoadShiftDetailsOfEmployee", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' A weekly two-shift pattern that starts on Night gives Night on 1 April, Morning one week
        ' later on 8 April, and Night again on 15 April, when the pattern wraps.
        For Each day In {Tuple.Create(#4/1/2025#, "Night"), Tuple.Create(#4/8/2025#, "Morning"), Tuple.Create(#4/15/2025#, "Night")}
            ' Each call writes the shift for the given date into row 0, column 3, which is then
            ' checked against the expected name.
            load.Invoke(reg, {0, lnRotationID, dtRotation, day.Item1, intCurrentShift})
            Assert.Equal(day.Item2, reg.sprDatewise_Sheet1.Cells(0, 3).Text)
        Next
        reg.Dispose()
        f.Close()
    End Sub

    <Fact>
    Public Sub PatternNameTakenIsRefusedUntilModifyLoadsItThenSaveReplacesItsShifts()
        Dim f = OpenForm()
        EnterPattern(f, "Day Night", "M", "N")
        Answering(Sub() f.btnSaveFixedRotation.PerformClick())
        ' "DAY NIGHT" differs from the saved name only in case and is still refused, so names
        ' compare without regard to case; the message quotes the stored name.
        EnterPattern(f, "DAY NIGHT", "N")
        Assert.Equal({"Rotation Pattern Day Night already exists." & vbCrLf & "Click Modify Pattern to change it."}, Answering(Sub() f.btnSaveFixedRotation.PerformClick()))

        ' Modify loads the saved rows into the grid; row 1 holding "N" shows the second shift came
        ' back.
        f.cboRotationPattern1.Text = "Day Night"
        f.btnModifyFixedRotation.PerformClick()
        Assert.Equal("N", f.sprShiftRotation_Sheet1.Cells(1, 2).Text)
        ' Blanking row 1 leaves only Morning, so the save must drop the Night row.
        f.sprShiftRotation_Sheet1.Cells(1, 1).Text = ""
        f.sprShiftRotation_Sheet1.Cells(1, 2).Text = ""
        Assert.Empty(Answering(Sub() f.btnSaveFixedRotation.PerformClick()))
        ' The save replaced the pattern instead of adding a second one: there is still one master
        ' row, one detail row for Morning at SrNo 1, and NoOfShift falls to 1.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [RotationMaster]")))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [RotationDetails] Where RotationID=1 And ShiftID=1 And SrNo=1")))
        Assert.Equal(1, CInt(Scalar("Select NoOfShift From [RotationMaster]")))
        f.Close()
    End Sub

    <Fact>
    Public Sub WithNoOrganisationPickedTheMenuSaysSoAndPutsTheCursorBack()
        ' The shared organisation number is kept and restored in Finally, because the other tests
        ' read it.
        Dim assesseeNo = BrivoTra.TPFormMain.intDeductorAssesseeNo
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.blnWorkInitialised = False
        BrivoTra.TPFormMain.intDeductorAssesseeNo = 0
        Try
            Assert.Equal({"Please select the Organisation."}, RunMenu("ShiftRotattionCOntrolToolStripMenuItem_Click"))
            Assert.Equal(Cursors.Default, BrivoTra.My.MyProject.Forms.frmTaxProMainForm.Cursor)
        Finally
            BrivoTra.TPFormMain.intDeductorAssesseeNo = assesseeNo
        End Try
    End Sub
End Class
