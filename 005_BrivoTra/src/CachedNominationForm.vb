Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Drawing.Design
Imports CrystalDecisions.Shared
''' <summary>
''' Report source for NominationForm that a viewer can cache. The toolbox icon is the report.bmp
''' resource looked up beside ExportOptions.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedNominationForm
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ' define private variables
    Private _isCacheable As Boolean = True
    ''' <summary>
    ''' False keeps database logon info per report instance rather than sharing it across cached
    ''' copies.
    ''' </summary>
    Private _shareDBLogonInfo As Boolean = False
    ''' <summary>
    ''' Keep this in step with DEFAULT_TIMEOUT_SECONDS on the CacheTimeOut DefaultValue attribute,
    ''' or the designer treats the initial timeout as changed.
    ''' </summary>
    Private _cacheTimeOut As TimeSpan = CachedReportConstants.DEFAULT_TIMEOUT

    ' property to make the report cacheable
    <Category("Report Source"), _
     DefaultValue(True)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return _isCacheable
        End Get
        Set(ByVal Value As Boolean)
            _isCacheable = Value
        End Set
    End Property

    ' property to specify whether logon info should be shared
    <Category("Report Source"), _
     DefaultValue(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return _shareDBLogonInfo
        End Get
        Set(ByVal Value As Boolean)
            _shareDBLogonInfo = Value
        End Set
    End Property

    ' property to set the report time out
    <Category("Report Source"), _
     DefaultValue(GetType(TimeSpan), CachedReportConstants.DEFAULT_TIMEOUT_SECONDS)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return _cacheTimeOut
        End Get
        Set(ByVal Value As TimeSpan)
            _cacheTimeOut = Value
        End Set
    End Property

    ' function that returns a new instance of the report
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As NominationForm = New NominationForm()

        ' Handing over this component's Site gives the report the same container and services.
        ' Each call builds a fresh report and never reuses one.
        rptDoc.Site = Me.Site

        Return rptDoc
    End Function

    ''' <summary>
    ''' The request is never read, so every request gets the same answer. Build the key from request
    ''' parameters if pages come to depend on them.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The GetCustomizedCacheKey method is used by RAS to get
        ' a ReportSource specific identifier in order to cache multiple
        ' instances of a report in RAS cache.
        ' The string returned should uniquely identifies this report instance
        ' based on the request context.
        ' If "null" is returned the ReportSource will not be cached.
        ' 
        ' e.g. a AccountID, if the resulting pages depends on the Account ID. 
        ' Call request.ParameterFields to get the parameter to identify the instance of the report.
        Return Nothing
    End Function
End Class
