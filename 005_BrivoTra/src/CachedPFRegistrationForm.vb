Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization

''' <summary>
''' Borrows the report.bmp toolbox icon from the Crystal Reports assembly that holds ExportOptions.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPFRegistrationForm
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub


#Region "ICachedReport Implementation"

    ' implement the ICachedReport Interface
    ' users should not call these methods in most cases
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Builds a fresh PFRegistrationForm on each call, and the viewer's cache decides when that
        ' happens, so no report state is kept on this component.
        Dim report As New PFRegistrationForm()
        ' Passing the Site puts the report in the same design container as this component.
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
            ' The setter discards its value, so caching cannot be switched off from outside.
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
            ' Fixed to True, and assignments are ignored.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Always the library's default timeout, whatever value is assigned.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
#End Region

End Class
