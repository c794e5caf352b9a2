' Serves the FormNo16 report to a caching report source through the Crystal Reports ICachedReport
' interface. It hands out a new report on request and reports fixed settings: cacheable, no shared
' database logon, and the shared default timeout.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedFormNo16
    Inherits System.ComponentModel.Component
    Implements ICachedReport
    ''' <summary>
    ''' Each call yields a separate FormNo16 carrying this component's Site, so callers never
    ''' receive a shared instance from here.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As New FormNo16
        report.Site = Me.Site
        Return report
    End Function

    ''' <summary>
    ''' Ignores the request and returns Nothing.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

    ''' <summary>
    ''' Getter is fixed at True; the empty setter discards any value assigned, so callers cannot
    ''' disable caching through it.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
End Class
