Imports CrystalDecisions.CrystalReports.Engine

Imports CrystalDecisions.Shared

Imports CrystalDecisions.ReportSource

Imports System.ComponentModel

''' <summary>
''' Toolbox icon comes from the report.bmp resource beside ExportOptions in the Crystal Reports
''' assembly. Each call to CreateReport yields a new ESICChallan.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedESICChallan
Inherits System.ComponentModel.Component      
Implements CrystalDecisions.ReportSource.ICachedReport

    ' This class will not get serialized, thus the non-serializable internal report instance
    ' will not be included in the serialization process


#Region " ICachedReport Implementation "

    ' Summary:
    ' Specifies if the report should be cached or re-generated with each view
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The setter discards its value, so assigning False leaves caching on. Only this
            ' getter controls caching.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


    ' Summary:
    ' Specifies if the report instance returned from the CreateReport
    ' method may be shared across client sessions, or used by more than one client at a time
    ' so the report instance can properly be pooled by the server
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' The setter is empty, so logon details are never shared, whatever value the designer
            ' or caller assigns.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


    ' Summary:
    ' Sets how long, in seconds, the report should be cached on the server before accessed again.

    ' Remarks:
    ' When the report is first viewed, this timeout is used to determine how long the cached report
    ' instance should be held in the cache.  During subsequent views of an already cached report
    ' this timeout is used to validate how long the current cached instance has existed. If the
    ' current cached instance has exceeded the timeout then the report is regenerated, otherwise
    ' the current instance is used.
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The setter ignores its value, so every instance uses the library default timeout.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property


    ' Summary:
    ' Creates an instance of the ReportDocument object based on this ReportSource
    ' returns - ReportDocument instance
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A fresh report object is built on every call. Any reuse between views comes from the
        ' cache, not from this class.
        Dim rpt As New ESICChallan
        ' The report gets the same Site as this component. When the component is created in code
        ' and not sited, Site is Nothing and the report stays unsited.
        rpt.Site = Me.Site
        Return rpt
    End Function


    ' Summary:
    ' Allows the ReportSource creator the opportunity to customize the CacheKey used when caching the report
    ' param name='request' The request context instance
    ' returns - The customized CacheKey
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The default CacheKey is created from the ReportSource.ToString() method
        ' If any additional request parameters are used to determine the content on the report
        ' then this method should return a string representing the unique report.
        ' For example, if the request contained the CustomerID as a parameter then
        ' the string returned should include that customer ID in the string

        Return Nothing
    End Function

#End Region
End Class
