<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstAssesseeDisplay As System.Windows.Forms.ListView
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Class-level Dim fields are Private. Booleans start False until something sets them.
    ''' </summary>
    Dim blnDeducteeDetailsChanged As Boolean
    Dim blnFormLoadInProgress As Boolean
    Dim blnOrganisationinfoLoading As Boolean

    Dim blnWorkInitialised As Boolean

    ''' <summary>
    ''' Both are declared As Long (64-bit) despite the prefix. Copying one into an Integer narrows
    ''' it, and values above 2,147,483,647 throw OverflowException unless integer overflow checks
    ''' are removed.
    ''' </summary>
    Dim intOrganisationAssesseeNo As Long
    Dim intOrganisationID As Long

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim intIndex As Long
    ''' <summary>
    ''' Both strings start as Nothing, not an empty string, so calling a member such as Length on
    ''' them throws until they are assigned.
    ''' </summary>
    Dim strFY As String
    Dim strEntrydate As String


    ''' <summary>
    ''' The adapter and data set start as Nothing. They must be created before any Fill or table
    ''' access.
    ''' </summary>
    Dim adTransactionDetails As SqlClient.SqlDataAdapter
    Dim dsTransactionDetails As New DataSet

    ''' <summary>
    ''' A Date field starts at Date.MinValue, not the current date, until assigned.
    ''' </summary>
    Dim dtEntryDate As Date

    ''' <summary>
    ''' The screen is a child of the main window from the start, as the employee screen is, and not
    ''' moved into it while its own window is being shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmTaxProMainForm
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing unless the designer registered a component with it, and the
        ' check avoids a NullReferenceException when none was. It is disposed only when disposing
        ' is True, because on the finalizer path the managed objects it holds may already be
        ' finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and comes last, so the window handle and child controls
        ' are released after the container's components.
        MyBase.Dispose(disposing)
    End Sub
End Class
