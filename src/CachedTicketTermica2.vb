' Wraps a single report type for Crystal Reports caching by implementing ICachedReport as a
' designer component. Its cache settings are fixed because each getter returns a constant and each
' setter throws away its value. The cache calls CreateReport to build each new report, and that
' report is handed this component's Site.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedTicketTermica2
    Inherits Component
    Implements ICachedReport

    Public Sub New()

        MyBase.New

    End Sub

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(value As Boolean)

        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The timeout comes from a shared constant instead of a field, so every wrapper using
            ' the constant gets the same value.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)

        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As TicketTermica2

        rpt = New TicketTermica2
        ' Copying the Site puts the new report in the same container as this wrapper, and nothing
        ' else is passed on.
        rpt.Site = Me.Site

        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String

        ' The request argument is never read, so each call gives the same Nothing result whatever
        ' the request holds.
        key = Nothing

        Return key

    End Function
End Class
