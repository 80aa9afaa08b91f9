' Gives typed access to the embedded TicketPedidoEspecial2.rpt layout and offers it to Crystal's
' report caching through a companion component. It matches TicketPedidoEspecialTermica member for
' member except for the resource names, so it also exposes mensaje at parameter index 0 and
' tipoPago at index 1. CachedTicketPedidoEspecial2 never keeps a report itself, and every
' CreateReport call returns a new TicketPedidoEspecial2.
Option Strict Off
Option Explicit On

Public Class TicketPedidoEspecial2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
	
	''' <summary>
	''' Ignores assignments and always returns the short file name this ReportClass override reports
	''' for locating the layout.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "TicketPedidoEspecial2.rpt"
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
	''' Must equal the embedded resource's name, which is the root namespace WindowsApplication1
	''' plus the file name. A changed root namespace or file name means the layout no longer matches
	''' this string.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "WindowsApplication1.TicketPedidoEspecial2.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Returns the first section of the loaded layout. Like the four section properties below it,
	''' it depends on the section order in the .rpt, not on section names.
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
    ''' Index 0 is taken to be mensaje. If the parameter order in the layout changes, values set
    ''' through this property and Parameter_tipoPago land in the wrong field.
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

''' <summary>
''' Lets the designer toolbox show this component with the report.bmp icon, taken from the assembly
''' that holds ExportOptions.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedTicketPedidoEspecial2
    Inherits Global.System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	
    Public Sub New()
        MyBase.New

    End Sub
	
	''' <summary>
	''' Caching is always allowed for this report. The setter ignores values, as do the setters of
	''' the two settings below.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
    End Property

    ''' <summary>
    ''' Fixed at False, so database logon details are not shared between cached copies.
    ''' </summary>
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
    ''' Each call constructs a separate TicketPedidoEspecial2, so parameter values set on one
    ''' instance never reach another. The Site is passed on from this component.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As TicketPedidoEspecial2 = New TicketPedidoEspecial2()
        report.Site = Me.Site
        Return report
    End Function

    ''' <summary>
    ''' Returning Nothing supplies no custom key, whatever the request holds.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function
End Class
