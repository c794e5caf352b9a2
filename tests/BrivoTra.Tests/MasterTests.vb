Imports System.Reflection

''' <summary>
''' The master screens of an organisation: its settings (customised lists), users and their permission levels, and
''' the bulk update of its employees.
''' </summary>
<Collection("Program")>
Public Class MasterTests

    ''' <summary>
    ''' Instance members of either visibility, so one lookup reaches both the protected handlers of
    ''' Control and the non-public members of the sheet control.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Types a text into a cell of a sheet as a user does: the cell made active, a key, the rest, Enter.</summary>
    Private Shared Sub TypeInto(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, text As String)
        ' The key press goes to the active cell, so the cell is made active first. The first
        ' character starts the edit, which means an empty text fails at text(0).
        spread.ActiveSheet.SetActiveCell(row, col)
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(spread, {New KeyPressEventArgs(text(0))})
        ' Single() holds only while exactly one editor text box is shown, so the test fails here
        ' if the key press opened no edit. The whole text then replaces the first key's character.
        spread.Controls.OfType(Of TextBox)().Single().Text = text
        ' EndEdit is reached by reflection and commits the editor's text into the cell, so later
        ' reads of the cell see the new value.
        spread.GetType().GetMethod("EndEdit", Flags).Invoke(spread, {True})
    End Sub

    ''' <summary>A left click on a cell (check boxes toggle, buttons report ButtonClicked).</summary>
    Private Shared Sub ClickCell(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        ' This is the cell's rectangle in the control's client coordinates. The press lands 2
        ' pixels inside its top-left corner, so it falls in the cell and not on a grid line.
        Dim rect = DirectCast(spread.GetType().GetMethod("CellRect", Flags).Invoke(spread, {row, col}), Drawing.Rectangle)
        ' Only a press is raised, with a click count of one, and no release follows.
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(spread, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 2, rect.Y + 2, 0)})
    End Sub

    Private Shared Sub Invoke(target As Object, handler As String)
        target.GetType().GetMethod(handler, Flags).Invoke(target, {target, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ACustomisedListOfTheOrganisationSettingsIsSavedAndShownAgain()
        ' Each test starts the program again and adds its own organisation, so the tests of this
        ' collection do not see each other's settings. The collection also keeps them from running
        ' at the same time.
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        Assert.True(opts.Visible)
        opts.btnCustomize.PerformClick()
        opts.optEmployee.PerformClick()
        Assert.Equal("Group", opts.cboCustomiseOption1.Text)
        TypeInto(opts.sprCustomiseList, 0, 0, "North Zone")
        TypeInto(opts.sprCustomiseList, 1, 0, "South Zone")
        ' Answering returns the texts of the message boxes the action raised, so an empty result
        ' means the save reported nothing.
        Assert.Empty(Answering(Sub() opts.btnSaveCustomiseList.PerformClick()))
        opts.Close()

        ' Reopening the settings through the organisation screen reads the list back from storage,
        ' not from the form just closed.
        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        opts.btnCustomize.PerformClick()
        opts.optEmployee.PerformClick()
        ' The typed rows come back in order, and the row after them is empty, so nothing beyond
        ' them was saved.
        Assert.Equal({"North Zone", "South Zone", ""}, {0, 1, 2}.Select(Function(r) opts.sprCustomiseList_Sheet1.Cells(r, 0).Text))
        opts.Close()
    End Sub

    ''' <summary>
    ''' A level with read-write organisation details and a user given it for Acme Works, saved on the user management
    ''' screen; the user then signs in through the sign-in window, sees the organisation with the level's rights, and
    ''' may not manage users.
    ''' </summary>
    <Fact>
    Public Sub AUserGivenALevelSignsInWithItsPermissions()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Dim main = BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        main.UserManagementToolStripMenuItem_Click(Nothing, EventArgs.Empty)
        Dim perm = BrivoTra.My.MyProject.Forms.frmEnterPrizePermissionSettings
        ' The new level's name is asked for in a box, which is answered by filling its only text
        ' box and pressing its accept button.
        Answering(Sub() perm.btnAddNewLevel.PerformClick(),
                  Sub(box)
                      box.Controls.OfType(Of TextBox)().Single().Text = "Clerks"
                      box.AcceptButton.PerformClick()
                  End Sub)
        Assert.Equal("Clerks", perm.cboPermissionLevels.Text)
        ' One click toggles the check box at row 1, column 2 of the level's sheet. The ReadWrite
        ' assertion on organisation details later depends on it.
        ClickCell(perm.sprLevelPermissions, 1, 2)
        perm.btnSavePermissions.PerformClick()
        TypeInto(perm.sprUserList, 0, 0, "clerk")
        TypeInto(perm.sprUserList, 0, 1, "pw1")
        perm.btnSaveUser.PerformClick()
        ' Clicking the user row's column 2 lists the organisation in row 0 of the permissions
        ' sheet. Its column 2 is then clicked, the level typed into column 3, and the change
        ' applied.
        ClickCell(perm.sprUserList, 0, 2)
        Assert.Equal("Acme Works", perm.sprUserpermissions_Sheet1.Cells(0, 1).Text.Trim())
        ClickCell(perm.sprUserpermissions, 0, 2)
        perm.sprUserpermissions_Sheet1.Cells(0, 3).Text = "Clerks"
        perm.btnApply.PerformClick()
        perm.Close()
        ' The password is read straight from the table, which shows that the saved user row holds
        ' what was typed.
        Assert.Equal("pw1", Scalar("Select Password From [Login Details] Where UserID='clerk'"))

        ' The signed-in user is program-wide state. Finally signs in again as the administrator,
        ' whether or not an assertion fails, so the other tests do not run as the clerk.
        Try
            Answering(Sub() main.ToolStripMenuItem15.PerformClick(),
                      Sub(f)
                          Dim login = DirectCast(f, BrivoTra.frmLogin)
                          login.txtUserID.Text = "clerk"
                          login.txtPassword.Text = "pw1"
                          login.btnOK.PerformClick()
                      End Sub)
            Assert.Equal("clerk", BrivoTra.TPFormMain.strLoginUserName)
            Dim org = OrganisationTests.Org
            ' The organisation list is searched again under the new user, so what it shows
            ' reflects that user's rights.
            Answering(Sub() org.cmdFind.PerformClick())
            Assert.Equal("Acme Works", org.lstAssesseeDisplay.Items(0).SubItems(1).Text)
            Assert.Equal("Clerks", org.strAccessUserLevel)
            Assert.False(org.blnReadOnlyOrgDetails)
            ' The permissions table is filtered on the organisation-details securable's number,
            ' and the first matching row must allow read-write.
            Assert.True(CBool(org.UserPermissions.Tables(0).Select("Securables=" & CInt(BrivoTra.TPFormMain.SECURED_FORM.Organisation_Details))(0)("ReadWrite")))
            ' A user without the right to manage users gets this one message instead of the user
            ' management screen.
            Assert.Equal({"You are not authorised user. Contact your administrator."}, Answering(Sub() main.UserManagementToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Finally
            Answering(Sub() main.ToolStripMenuItem15.PerformClick(), AddressOf StartTests.SignIn)
        End Try
        Assert.Equal("admin", BrivoTra.TPFormMain.strLoginUserName)
    End Sub

    ''' <summary>The employees of the organisation changed together on the employee update sheet and saved.</summary>
    <Fact>
    Public Sub AnEmployeeBulkUpdateIsSaved()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        For i = 1 To 2
            ' Both employees share the same designation and city, so each later check shows which
            ' single cell was changed.
            Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,Designation,City,JoinDate,EntryDate) Values (@p0,@p1,@p2,@p3,@p4,'Rao','Clerk','Mumbai','01/04/2024','01/04/2024')",
                 BrivoTra.TPFormMain.intDeductorId, i, 100 + i, "E-" & i, "Emp" & i)
        Next
        ' The year settings of the organisation, from which the sheet takes its months.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear) Values (@p0,@p1,'APR')",
             BrivoTra.TPFormMain.intDeductorAssesseeNo, OrganisationTests.Org.cboFinancialYear.Text.Substring(0, 4))
        Dim upd = BrivoTra.My.MyProject.Forms.frmEmployeeInfoUpdate
        upd.Show()
        ' Column 9 holds the first names, listed in the order of the employee ids.
        Assert.Equal({"Emp1", "Emp2"}, {0, 1}.Select(Function(r) upd.sprEmployeeInfo_Sheet1.Cells(r, 9).Text))
        ' Only the first row's designation (column 6) and the second row's city (column 24)
        ' change.
        TypeInto(upd.sprEmployeeInfo, 0, 6, "Manager")
        TypeInto(upd.sprEmployeeInfo, 1, 24, "Pune")
        Assert.Equal({"Employeee Details saved succesfully"}, Answering(Sub() upd.btnSaveEmpDet.PerformClick()))
        upd.Close()
        ' Each row keeps its untouched field, so the save writes the changed cells row by row.
        Assert.Equal("Manager|Mumbai", Scalar("Select Designation+'|'+City From [EmployeeInfo] Where EmployeeId=1"))
        Assert.Equal("Clerk|Pune", Scalar("Select Designation+'|'+City From [EmployeeInfo] Where EmployeeId=2"))
    End Sub

    ''' <summary>A month whose year settings fail to read on the employee update sheet leaves the next month's pick working.</summary>
    <Fact>
    Public Sub AMonthThatFailsOnTheEmployeeUpdateSheetLeavesTheNextMonthWorking()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Dim year = OrganisationTests.Org.cboFinancialYear.Text.Substring(0, 4)
        ' MonthOf 300 makes reading the year settings fail for the month picked first.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf) Values (@p0,@p1,'APR','01','Month End',300)",
             BrivoTra.TPFormMain.intDeductorAssesseeNo, year)
        Dim upd = BrivoTra.My.MyProject.Forms.frmEmployeeInfoUpdate
        upd.Show()
        upd.cboMonth.SelectedIndex = 1
        ' The row is mended before the next pick, so the second pick reads good settings and the
        ' combo's handler must still work.
        Exec("Update [Deductor FY Range Info] Set MonthOf=1 Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo)
        ' With the year starting in APR, index 2 is JUN, and its range runs from the first to the
        ' thirtieth of that month in the stored year.
        upd.cboMonth.SelectedIndex = 2
        Dim shown = upd.cboMonth.Text & "|" & upd.mskDateFrom.Text & "|" & upd.mskDateTo.Text
        upd.Close()
        Assert.Equal("JUN|01/06/" & year & "|30/06/" & year, shown)
    End Sub
End Class
