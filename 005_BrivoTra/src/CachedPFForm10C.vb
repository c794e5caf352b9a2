' Exposes the PFForm10C report to the Crystal Reports cached-report support through ICachedReport.
' Each CreateReport call builds a new PFForm10C that carries this component's Site. The caching
' settings are fixed getter values. Every setter discards its argument, so assigning IsCacheable,
' ShareDBLogonInfo or CacheTimeOut changes nothing.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> Public Class CachedPFForm10C
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' A new report object is built per call, so no report instance is shared between callers of
    ''' this component.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As PFForm10C = New PFForm10C

        ' Copying Site gives the report the same container context as this component.
        rpt.Site = Site

        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing is returned for every request, so no request-specific key is supplied.
        Return Nothing
    End Function
End Class
