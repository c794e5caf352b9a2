' Declares the profession-tax form's controls, state flags and strings, and its setup and
' teardown. The constructor builds the controls, then makes the form an MDI child of
' frmTaxProMainForm. Dispose frees the components container before the base form cleans up.
Imports TaxPro_BLL
Imports TaxPro_DAL
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    Dim blnFromComputation As Boolean
    ''' <summary>
    ''' WithEvents lets handler methods in this class attach through Handles clauses, and assigning
    ''' another control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label

#Region "Form Load"

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control field stays Nothing until
    ''' it creates them. Setting MdiParent throws if frmTaxProMainForm is not an MDI container.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        MdiParent = frmTaxProMainForm


    End Sub
    ''' <summary>
    ''' These flags start as False and the strings as Nothing until other code assigns them.
    ''' </summary>
    Dim blnFormChanged As Boolean
    Dim blnFormLoading As Boolean
    Dim blnTaxesChanged As Boolean
    Dim blnEmployeeCountSummaryChanged As Boolean
    Dim strPTApplicableAllowance As String
    Dim strDate As String


#End Region

    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents CboLocPTtaxOff As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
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
    Dim blnbankdetails As Boolean

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from the finalizer. The Nothing
        ' check covers a form whose designer created no container. MyBase.Dispose runs in both
        ' cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
End Class
