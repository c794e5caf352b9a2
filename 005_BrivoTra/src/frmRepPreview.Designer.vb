<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRepPreview))
        Me.crsReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'crsReportViewer
        '
        Me.crsReportViewer.ActiveViewIndex = -1
        Me.crsReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crsReportViewer.DisplayGroupTree = False
        Me.crsReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crsReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crsReportViewer.Name = "crsReportViewer"
        Me.crsReportViewer.SelectionFormula = ""
        Me.crsReportViewer.ShowGroupTreeButton = False
        Me.crsReportViewer.Size = New System.Drawing.Size(1028, 749)
        Me.crsReportViewer.TabIndex = 0
        Me.crsReportViewer.ViewTimeSelectionFormula = ""
        '
        'frmRepPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 749)
        Me.Controls.Add(Me.crsReportViewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRepPreview"
        Me.Text = "Preview"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents crsReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
