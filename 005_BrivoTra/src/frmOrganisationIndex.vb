Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This sheet field is Public while its spread is Friend, so code outside this assembly that
    ''' holds the form can reach the sheet but not the spread.
    ''' </summary>
    Public WithEvents sprBranchInfo_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents sprBank_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtDistrict As System.Windows.Forms.TextBox
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAdrr1 As System.Windows.Forms.Label
    Friend WithEvents lblPrFatherName As System.Windows.Forms.Label
    Friend WithEvents txtPRFatherName As System.Windows.Forms.TextBox
    Friend WithEvents txtFatherName As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthPerson As System.Windows.Forms.Label
    Friend WithEvents lblResStatus As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblPan As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboWard As System.Windows.Forms.ComboBox
    Friend WithEvents cbodeductorType As System.Windows.Forms.ComboBox
    Friend WithEvents cboResStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssesseeGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboOfficeType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents cboHeadOfficeList As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdUpdateDeductor1 As System.Windows.Forms.Button
    Friend WithEvents cmdNewDeductor As System.Windows.Forms.Button
    Friend WithEvents lblOrganisationName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGroupName As System.Windows.Forms.Label
    Friend WithEvents lblTotalListNo As System.Windows.Forms.Label
    Public WithEvents sprSubBranchDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprWorkingLocation As FarPoint.Win.Spread.FpSpread
    Public WithEvents sprWorkingLocation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkUnregisteredFirm As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteOrganisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintOrganisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAutoDownloadAttendance As System.Windows.Forms.CheckBox
    Friend WithEvents timAttendanceMachineConnected As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTANRegNo As System.Windows.Forms.TextBox
    Friend WithEvents lstAssesseeDisplay As System.Windows.Forms.ListView
    Friend WithEvents btnAttendanceAllowanceSlab As System.Windows.Forms.Button
    Friend WithEvents grpCorporateOfficeAndBranchDetails As System.Windows.Forms.GroupBox
    Friend WithEvents grpWorkingLocation As System.Windows.Forms.GroupBox
    Friend WithEvents grpBank As System.Windows.Forms.GroupBox
    Friend WithEvents radBankDetails As System.Windows.Forms.RadioButton
    Friend WithEvents radCorpOfficeAndBranchDetails As System.Windows.Forms.RadioButton
    Friend WithEvents radLoginDetails As System.Windows.Forms.RadioButton
    Friend WithEvents radWorkingLocation As System.Windows.Forms.RadioButton
    Friend WithEvents grpLoginDetails As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPFLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtPFPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtESICPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtESICLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lnkEPFQuickLink As System.Windows.Forms.LinkLabel
    Friend WithEvents btnLoadAttendanceMachineLogs As System.Windows.Forms.Button
    Friend WithEvents lnkNotesOnPMGKY As System.Windows.Forms.LinkLabel
    Friend WithEvents chkEligibleForPMGKY As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Dim at class level makes these fields Private to this form. Each starts as False until some
    ''' code sets it.
    ''' </summary>
    Dim blnFormLoadInprogress As Boolean
    Dim blnDeductorDetailChanged As Boolean
    Dim blnNewDeductor As Boolean
    Dim blnExistingDeductor As Boolean
    Dim blnBranchDetailsChanged As Boolean
    Dim blnBankDetailsChanged As Boolean
    Dim blnWorkingLocationChanged As Boolean
    ''' <summary>
    ''' These two flags are Public, so any code holding the form can read or set them. They start as
    ''' False.
    ''' </summary>
    Public blnWorkInitialised As Boolean
    Public blnReadOnlyOrgDetails As Boolean
    'Global Array variables
    Public FinancialYearRange() As String = FinancialYearList()
    ''' <summary>
    ''' Both arrays are declared without bounds, so they stay Nothing until one is assigned. Reading
    ''' Length or an element before then throws NullReferenceException.
    ''' </summary>
    Public AssesseeMentYearRange() As String

    'String List variable
    Private cboStateList As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Public blnDeducteeStatus As Boolean

    ''' <summary>
    ''' This table, the adapters and the data sets below stay Nothing until created. Callers must
    ''' not touch them before that.
    ''' </summary>
    Public dtBranchList As DataTable
    'DataAdapter Declaration
    Public adPermissions As SqlDataAdapter
    Public adMessageCollection As SqlDataAdapter
    Public adTDSAutority As SqlDataAdapter
    Public adAlternativeName As SqlDataAdapter
    Public adFYRange As SqlDataAdapter

    'DataSet Declaration
    Public UserPermissions As New DataSet
    Public MessageCollection As New DataSet
    Public TDSAuthority As DataSet
    Public dsAlternativeName As DataSet
    Public dsGradePay As DataSet
    Public dsPFMaster As DataSet
    Public dsESICMaster As DataSet
    Public dsFYRange As DataSet

    Public strAccessUserLevel As String
    Public strGroupCode As String

    'Global Organisation Variable for permitting efficient modifications from
    'caller forms
    Public EmployeeCodeGenerationType As Short
    ''' <summary>
    ''' Short holds at most 32767. Assigning a larger Integer or Double raises OverflowException
    ''' rather than wrapping.
    ''' </summary>
    Public CompleteServiceForIncrement As Short
    ''' <summary>
    ''' Double is binary floating point, so a percentage such as 0.1 is held inexactly. Round before
    ''' comparing it with another value.
    ''' </summary>
    Public FixedIncrementPecent As Double
    Public ServiceNoticePeriod As Double
    Public FYYEARRANGE As String
    ''' <summary>
    ''' This Integer starts at 0 until assigned.
    ''' </summary>
    Public intPreviousDeductorIDNo As Integer

    Public varRUSDA As RUSDA

    ''' <summary>
    ''' With no As clause these three fields are typed Object, so every member call on them binds
    ''' late at run time. A misspelt member name or wrong argument count only fails when that line
    ''' runs.
    ''' </summary>
    Dim fs
    Dim FVUfile
    Dim FVUFields
    ''' <summary>
    ''' These strings start as Nothing, not as a zero-length string. VB's = operator treats the two
    ''' alike, but calling Length or Trim on Nothing throws.
    ''' </summary>
    Dim strFVULine As String
    Dim strWriteline As String
    Dim strAnnexFooter As String
    Dim strAnnexHeader As String
    Dim strFY As String
    Dim strOldDeductorType As String

End Class
