Imports System.Reflection

''' <summary>
''' The pay structure's pay scale panel. (Saving a month's pay from the menu's form needs the pay formulae and features
''' the organisation's selection loads; not reached here.)
''' </summary>
<Collection("Program")>
Public Class PayStructureTests

    <Fact>
    Public Sub PayScaleIsAppliedToEveryListedEmployeeOnlyOnceARangeIsDefinedAndPicked()
        NewDatabase()
        Dim f As New BrivoTra.frmEmployeepayStructure()
        Assert.Contains("Pay Scale Ranges are not defined.", Org.Raise(f, "AppyPayScaleToAllToolStripMenuItem_Click", EventArgs.Empty))
        f.cboPayScaleRange.Items.Add("Grade A:10000-20000") ' as the form's load lists the organisation's scales
        With f.sprPaymentStructure_Sheet1
            .RowCount = 3 : .ColumnCount = 14
            .Cells(0, 0).Text = "7" : .Cells(0, 1).Text = "E7"
            .Cells(1, 0).Text = "8" : .Cells(1, 1).Text = "E8"
        End With
        f.GetType().GetField("intSalaryModifiedByColumn", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, 10)
        Org.Raise(f, "AppyPayScaleToAllToolStripMenuItem_Click", EventArgs.Empty)
        Assert.Contains("Please select the Pay Scale Range.", Org.Raise(f, "btnScaleOK_Click", EventArgs.Empty))
        f.cboPayScaleRange.SelectedIndex = 0
        Org.Raise(f, "btnScaleOK_Click", EventArgs.Empty)
        With f.sprPaymentStructure_Sheet1
            Assert.Equal({"Grade A:10000-20000", "Grade A:10000-20000"}, {CStr(.RowHeader.Cells(0, 1).Tag), CStr(.RowHeader.Cells(1, 1).Tag)})
            Assert.Equal({"Modified / Changed", "Modified / Changed"}, {.Cells(0, 12).Text, .Cells(1, 12).Text})
            Assert.Equal(BrivoTra.TPFormMain.strLoginUserName, .Cells(1, 10).Text)
        End With
        f.Dispose()
    End Sub
End Class
