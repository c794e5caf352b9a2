Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization

''' <summary>
''' Uses the report.bmp toolbox icon stored in the Crystal Reports assembly that defines
''' ExportOptions.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPFWithdrawalForm
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub


#Region "ICachedReport Implementation"

    ' implement the ICachedReport Interface
    ' users should not call these methods in most cases
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Every call creates a new PFWithdrawalForm, and the viewer's cache controls how often
        ' that happens.
        Dim report As New PFWithdrawalForm()
        ' Gives the report the same Site, so it shares this component's design container.
        report.Site = Me.Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' The key is used to match the
        ' request to the cached report instance
        ' if you return nothing the ReportSource object will
        ' use its own logic to match the request
        ' to the cached report object
        Dim key As String = Nothing

        Return key
    End Function

    ''' <summary>
    ''' controls if the report object is added to the cache 
    ''' when the CrystalReportViewer.ReportSource property is set
    ''' if you set this to false the other cache properties are ignored
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Caching stays on because the setter drops whatever is assigned.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ' Summary:
    '     Gets or sets whether data is shared between instances of a report on a
    '     per-table basis.
    '
    ' Returns:
    '     If True, always copies rows from the original report's data set instead of
    '     querying the database again. The default is False.
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always True, and writes to this property have no effect.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Returns the library default, and assigned timeouts are discarded.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
#End Region


End Class
