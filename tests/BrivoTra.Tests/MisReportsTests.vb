Imports BrivoTra

''' <summary>The MIS reports screen of the main menu (frmMISReports) in the test organisation (see Org).</summary>
<Collection("Program")>
Public Class MisReportsTests

    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub DesignationWiseListGroupsTheEmployeesUnderTheirDesignation()
        Assert.Empty(RunMenu("MISReportsToolStripMenuItem_Click"))
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReports
        ' A failing Load only logs its error and stops; the branch list is filled near its end.
        Assert.Equal("All Branches", f.cboBranch.Text)
        Assert.Empty(Answering(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(2)))
        Dim sh = f.sprResult_Sheet1
        Assert.Equal("Designationwise Employee List", f.lblReportHeading.Text)
        Assert.Equal("Clerk", sh.Cells(0, 0).Text)
        Assert.Equal("1|Emp1 Rao|Male|Clerk|601", String.Join("|", {0, 2, 4, 8, 23}.Select(Function(c) sh.Cells(1, c).Text)))
        Assert.Equal("Total Employees :|11", sh.Cells(12, 0).Text & "|" & sh.Cells(12, 2).Text)
    End Sub

    <Fact>
    Public Sub NewDesignationWiseReportShowsItsHeadingAndGridInTheMainWindow()
        RunMenu("MISReportsNewToolStripMenuItem6_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
        f.DesignationWiseToolStripMenuItem1.PerformClick()
        Assert.Equal("DesignationWise Employee Report", f.lblHeading.Text)
        Assert.True(f.Panel1.ClientRectangle.Contains(f.lblHeading.Bounds))
        ' The grid lies in the part of the main window that shows its screens, above the form's other panels.
        Dim area = f.MdiParent.Controls.OfType(Of MdiClient)().First()
        Dim grid = f.sprReport.RectangleToScreen(f.sprReport.ClientRectangle)
        Assert.True(area.RectangleToScreen(area.ClientRectangle).Contains(grid), grid.ToString())
        Assert.Same(f.Panel2, f.GetChildAtPoint(f.PointToClient(New System.Drawing.Point(grid.X + grid.Width \ 4, grid.Y + grid.Height \ 2))))
        ' Print Setting, Format and Customize each show their own panel in that part, with their own buttons in it, and
        ' nothing of the panel shows once its button closes it.
        Dim screen = area.RectangleToScreen(area.ClientRectangle)
        For Each c In {({f.butPrintSetting, f.pnlPrintSetting, f.cmdOk, f.btnPrintCancel}), ({f.btnFormat, f.pnlFormatCells, f.btnFormatOK, f.btnFormatClose}), ({f.btnCustomize, f.pnlCustomize, f.btbApplyReportSettings, f.btnExitReportSettings})}
            Assert.Empty(Answering(Sub() DirectCast(c(0), Button).PerformClick()))
            Dim panel = c(1)
            Assert.True(panel.Visible AndAlso screen.Contains(panel.RectangleToScreen(panel.ClientRectangle)), panel.Name)
            Assert.True(panel.Contains(c(2)) AndAlso panel.Contains(c(3)) AndAlso c(3).Visible, panel.Name)
            DirectCast(c(3), Button).PerformClick()
            Assert.False(c(2).Visible Or c(3).Visible, panel.Name)
        Next
        ' The month filter stands in the filter panel, where a monthly report places it.
        Assert.True(f.filterPanel.Contains(f.lblMonth) AndAlso f.filterPanel.Contains(f.cboMonth))
    End Sub
End Class
