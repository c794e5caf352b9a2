' Two menu handlers set up the shared filter panel for two report choices. Each stores the
' dropdown's Tag and its own item's Tag in ParentTag and ChildTag, then calls FormDisplaySetting.
' It then shows and places its label and combo pairs, fills those combos, clears their selections
' and ends with FlexiblePlanDetails. A wait cursor covers the loading.
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


#Region "Form Level Selection"

    Private Sub ForSelectedMonthOfFYToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ForSelectedMonthOfFYToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = ForSelectedMonthOfFYToolStripMenuItem1.Tag

        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()

        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblBranch.Visible = True
        cboBranch.Visible = True

        ' The left slot puts the label at x 20 and the combo at x 140, and the right slot uses x
        ' 380 and x 480; the month pair takes the left slot here.
        lblMonth.Location = New System.Drawing.Point(20, 5)
        cboMonth.Location = New System.Drawing.Point(140, 3)

        lblBranch.Location = New System.Drawing.Point(380, 5)
        cboBranch.Location = New System.Drawing.Point(480, 3)

        LoadBranch()
        LoadMonthCombo(False)
        ' Clearing the selections after the combos are filled leaves both empty, so the user must
        ' choose.
        cboMonth.SelectedIndex = -1
        cboBranch.SelectedIndex = -1
        chkIncludeLeftEmployee.Visible = False
        FlexiblePlanDetails()

        Me.Cursor = Cursors.Default
    End Sub


    Private Sub ForSelectedEmployeeToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ForSelectedEmployeeToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = ForSelectedEmployeeToolStripMenuItem1.Tag

        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblEmployee_Deductee.Visible = True
        cboEmp_Ded_Purchaser.Visible = True
        ' The same label serves other filters, so its caption is set for this choice.
        lblEmployee_Deductee.Text = "Select Employee"

        lblEmployee_Deductee.Location = New System.Drawing.Point(20, 5)
        cboEmp_Ded_Purchaser.Location = New System.Drawing.Point(140, 3)

        ' The month pair moves to the right slot because the employee pair takes the left one.
        lblMonth.Location = New System.Drawing.Point(380, 5)
        cboMonth.Location = New System.Drawing.Point(480, 3)
        LoadMonthCombo(False)

        LoadEmployeeList()
        cboMonth.SelectedIndex = -1
        cboEmp_Ded_Purchaser.SelectedIndex = -1

        FlexiblePlanDetails()

        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
