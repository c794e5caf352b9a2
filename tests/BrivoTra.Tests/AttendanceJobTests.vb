Imports BrivoTra

''' <summary>Jobs of the leave, attendance and approval forms of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class AttendanceJobTests

    Public Sub New()
        Org.Ready()
    End Sub

    Private Shared Function Leaves(employeeId As Integer) As Integer
        Return CInt(Scalar("Select Count(*) From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0 And EmployeeID=@p1", AssesseeNo, employeeId))
    End Function

    <Fact>
    Public Sub LeaveStructureIsSavedForTheEmployeeAndCopiedToTheTickedOnes()
        If CInt(Scalar("Select Count(*) From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Sick Leave'", AssesseeNo)) = 0 Then
            Exec("Insert Into [OrgEmpleaveMaster](DeductorAssesseeNo,PaidLeave,Remark) Values(@p0,'Sick Leave','SL')", AssesseeNo)
        End If
        Exec("Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo)
        RunMenu("EmployeewiseLeaveStructureToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseLeaveStructure
        Dim sheet = f.sprLeaveStructure_Sheet1
        Dim year = FY() & "-" & (CInt(FY()) + 1)
        sheet.Cells(0, 0).Text = year : sheet.Cells(0, 1).Text = "Sick Leave" : sheet.Cells(0, 5).Text = "12"
        sheet.Cells(1, 0).Text = FY() : sheet.Cells(1, 1).Text = "Sick Leave" ' a year not written yyyy-yyyy is not saved
        sheet.SetActiveCell(0, 1)
        Raise(f, "mnuSetMonthlyLeaveMinMax_Click", EventArgs.Empty)
        Assert.Contains("Leave Structure saved successfully.", Press(f.btnSave))
        Assert.Equal(1, Leaves(601))
        Assert.Equal(12.0, CDbl(Scalar("Select AnnuallyAllowedLeaves From [EmployeeWiseLeaveStructure] Where EmployeeID=601 And StructureEffectiveFY=@p0", year)))
        Assert.True(CBool(Scalar("Select SetMnthlyLeaveMinMax From [EmployeeWiseLeaveStructure] Where EmployeeID=601")))
        ' Copied: the panel lists the other ten employees; all are ticked at once.
        Raise(f, "btnCopy_Click", EventArgs.Empty)
        Assert.Equal(10, f.sprEmpList_Sheet1.RowCount)
        f.CheckBox1.Checked = True
        Assert.Contains("Leave Structure copied to 10 employee(s).", Press(f.btnApply))
        Assert.Equal(1, Leaves(611))
        Assert.False(f.pnlCopyLeaveStructure.Visible)
    End Sub
End Class
