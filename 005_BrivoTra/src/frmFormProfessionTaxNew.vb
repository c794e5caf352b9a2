' Holds the designer-side part of a form that opens inside the main MDI window. The constructor
' builds the controls and attaches the form to that window, and Dispose releases the designer's
' component container. The remaining fields hold text boxes, combo boxes, check boxes, two
' FarPoint Spread grids and a context menu, all declared WithEvents so handlers can bind to them.
' The Boolean flags and strings are state shared with the class's other members.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports TEAM.Data

Partial Public Class frmFormProfessionTaxNew
    Inherits System.Windows.Forms.Form

    Private blnFromComputation As Boolean = False
    ''' <summary>
    ''' InitializeComponent must run first so the controls exist. Setting MdiParent then uses the
    ''' My.Forms default instance of frmTaxProMainForm, which VB creates on first access.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmTaxProMainForm
    End Sub
    ''' <summary>
    ''' Class-level Dim fields are Private. These flags start False, and the strings start as
    ''' Nothing.
    ''' </summary>
    Dim blnFormChanged, blnFormLoading, blnTaxesChanged As Boolean
    Dim blnEmployeeCountSummaryChanged As Boolean
    Dim strPTApplicableAllowance As String
    Dim strDate As String
    Private blnbankdetails As Boolean

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer creates components only when some control needs it, so the null check
        ' avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents CboLocPTtaxOff As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each FpSpread grid is paired with a SheetView field named for its first sheet.
    ''' </summary>
    Friend WithEvents sprChallandet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallandet_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents butMTR6 As System.Windows.Forms.Button
    Friend WithEvents txtGRN As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkEC As System.Windows.Forms.CheckBox
    Friend WithEvents chkRC As System.Windows.Forms.CheckBox
    Friend WithEvents txtBranchName As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents sprTaxesOnEmployments As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTaxesOnEmployments_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
End Class
