' Lets Crystal Reports cache the sale ticket report by implementing ICachedReport on a component.
' The cache settings are hard-coded constants, and their setters accept a value without keeping
' it. When the cache asks for a report, CreateReport builds a new TicketVentaBanorteTermica and
' gives it this component's Site.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedTicketVentaBanorteTermica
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
            ' Reads the shared default constant on every call, because assigning a timeout to this
            ' property is never stored.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)

        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As TicketVentaBanorteTermica

        rpt = New TicketVentaBanorteTermica
        ' The report is placed in the same container as this wrapper through the shared Site, and
        ' nothing else is copied.
        rpt.Site = Me.Site

        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String

        ' The key is never built from the request, so the same Nothing result comes back for every
        ' call.
        key = Nothing

        Return key

    End Function
End Class
