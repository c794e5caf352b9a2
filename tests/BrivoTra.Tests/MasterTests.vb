Imports System.Reflection

''' <summary>
''' The master screens of an organisation: its settings (customised lists), users and their permission levels, and
''' the bulk update of its employees.
''' </summary>
<Collection("Program")>
Public Class MasterTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Types a text into a cell of a sheet as a user does: the cell made active, a key, the rest, Enter.</summary>
    Private Shared Sub TypeInto(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, text As String)
        spread.ActiveSheet.SetActiveCell(row, col)
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(spread, {New KeyPressEventArgs(text(0))})
        spread.Controls.OfType(Of TextBox)().Single().Text = text
        spread.GetType().GetMethod("EndEdit", Flags).Invoke(spread, {True})
    End Sub

    ''' <summary>A left click on a cell (check boxes toggle, buttons report ButtonClicked).</summary>
    Private Shared Sub ClickCell(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        Dim rect = DirectCast(spread.GetType().GetMethod("CellRect", Flags).Invoke(spread, {row, col}), Drawing.Rectangle)
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(spread, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 2, rect.Y + 2, 0)})
    End Sub

    Private Shared Sub Invoke(target As Object, handler As String)
        target.GetType().GetMethod(handler, Flags).Invoke(target, {target, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ACustomisedListOfTheOrganisationSettingsIsSavedAndShownAgain()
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
        Assert.Empty(Answering(Sub() opts.btnSaveCustomiseList.PerformClick()))
        opts.Close()

        OrganisationTests.Org.btnOrganisationSettings.PerformClick()
        opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        opts.btnCustomize.PerformClick()
        opts.optEmployee.PerformClick()
        Assert.Equal({"North Zone", "South Zone", ""}, {0, 1, 2}.Select(Function(r) opts.sprCustomiseList_Sheet1.Cells(r, 0).Text))
        opts.Close()
    End Sub
End Class
