Option Strict Off
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Typed wrapper for the prepaid (todo pagado) order ticket, standard printer; one parameter
''' for the ticket type.
''' </summary>
Public Class CrystalReportTicketTodoPagado
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Resource name of the prepaid-order ticket; the empty setter keeps it fixed, whatever a
    ''' caller assigns.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "CrystalReportTicketTodoPagado.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The getter returns True unconditionally, and writes are dropped.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Full manifest name, root namespace plus file name, by which the engine finds the embedded
    ''' report; renaming either without updating this string leaves the report unloadable.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "WindowsApplication1.CrystalReportTicketTodoPagado.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Not shown in property grids and not serialized by the designer, so the section is only
    ''' reachable from code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Positional lookup: Section1 to Section5 read indices 0 to 4, so reordering sections
            ' in the .rpt changes what each property returns.
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Throws when the definition holds fewer than five sections, since index 4 is then out
            ' of range.
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
