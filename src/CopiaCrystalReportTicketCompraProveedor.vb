' Wraps a Crystal Reports layout that is embedded in the assembly as a typed report class, so
' callers get a ready object instead of loading the .rpt file by path. The base ReportClass loads
' the layout through the resource-name overrides. The SectionN properties then give typed access
' to the sections of that loaded layout. None of the members holds state of its own; each getter
' returns a constant or reads the base class.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class CopiaCrystalReportTicketCompraProveedor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    

    Public Overrides Property ResourceName() As String
        Get
            ' Short file name of the embedded layout. The setter discards whatever is assigned, so
            ' this property and the other two overrides always report their constants.
            Return "CopiaCrystalReportTicketCompraProveedor.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Root namespace plus file name, which is the manifest name used to find the embedded
            ' .rpt. It has to match the resource name compiled into the assembly, or the layout
            ' cannot be located.
            Return "WindowsApplication1.CopiaCrystalReportTicketCompraProveedor.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps the section off the designer's property grid, and Hidden stops the
    ''' designer from writing it into generated code.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Lookup is by zero-based position only: Section1 is Sections(0) and Section5 is
            ' Sections(4). Reordering sections in the .rpt changes what each property returns.
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
