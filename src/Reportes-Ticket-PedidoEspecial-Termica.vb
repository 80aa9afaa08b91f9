' Wraps the embedded TicketPedidoEspecialTermica.rpt layout as a strongly typed Crystal Reports
' document and pairs it with a component that supplies fresh instances of it to Crystal's report
' caching. The report class finds its layout through two fixed resource names. It exposes five
' sections and two parameter fields, each found by its position in the layout. The cached
' component builds a new report on each CreateReport call, passes its Site on, and returns fixed
' caching settings.
Option Strict Off
Option Explicit On

Public Class TicketPedidoEspecialTermica
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
	
	''' <summary>
	''' The setter discards any value, so this always names the embedded layout file. If the .rpt is
	''' renamed, this string and FullResourceName must be changed together.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "TicketPedidoEspecialTermica.rpt"
		End Get
		Set
			'Do nothing
		End Set
    End Property
	
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
	
	''' <summary>
	''' Visual Basic names embedded resources as the root namespace plus the file name, so this
	''' string only matches while the root namespace stays WindowsApplication1 and the file keeps
	''' its name.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "WindowsApplication1.TicketPedidoEspecialTermica.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Sections are taken by position, so Section1 to Section5 are Sections(0) to Sections(4), and
	''' reordering sections in the layout changes what each one returns. The attributes hide the
	''' property from the property grid and keep the designer from serializing it.
	''' </summary>
	<Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
	
	<Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
	
	<Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
    ''' <summary>
    ''' Parameters are bound by index: index 0 must be mensaje and index 1 tipoPago. Reordering the
    ''' parameters in the layout silently swaps which field each property reaches.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mensaje() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tipoPago() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

End Class

<Global.System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedTicketPedidoEspecialTermica
    Inherits Global.System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	
    Public Sub New()
        MyBase.New

    End Sub
	
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report on every call rather than reusing one. It copies this component's Site
    ''' so the report joins the same container.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As TicketPedidoEspecialTermica = New TicketPedidoEspecialTermica()
        report.Site = Me.Site
        Return report
    End Function

    ''' <summary>
    ''' Returns Nothing, so no request-specific cache key is supplied. The request argument is never
    ''' read.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function
End Class
