' Exposes another embedded Crystal Reports layout as a typed report class. It has the same
' resource-name overrides and five positional section accessors, plus one accessor for a report
' parameter. The base ReportClass locates the .rpt through FullResourceName. Afterwards, each
' accessor reads the loaded ReportDefinition or DataDefinition by a fixed index, and the class
' keeps no state of its own.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class CopiaCrystalReportTicketConsumo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    
    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name of the embedded layout. Values assigned to it are ignored.
            Return "CopiaCrystalReportTicketConsumo.rpt"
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
            ' Qualified manifest name that the layout is read from. Renaming the .rpt or the root
            ' namespace without updating this string leaves the report unable to find its layout.
            Return "WindowsApplication1.CopiaCrystalReportTicketConsumo.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' SectionN reads Sections(N - 1). For example, Section3 returns Sections(2).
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

    ''' <summary>
    ''' Like the sections, this accessor is kept out of the property grid and out of designer
    ''' serialization.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tipoTicket() As CrystalDecisions.Shared.IParameterField
        Get
            ' Returns the first parameter defined in the layout, whatever it is called there. The
            ' property name plays no part in the lookup, so adding or reordering parameters in the
            ' .rpt can make this return a different field.
            Return MyBase.DataDefinition.ParameterFields(0)
        End Get
    End Property
End Class
