' Presents one embedded Crystal Reports layout as a typed report class. Besides the resource-name
' overrides and five section accessors, it exposes eight parameter accessors. The base ReportClass
' loads the .rpt through FullResourceName. Each Section and Parameter property then reads the
' loaded ReportDefinition or DataDefinition at a fixed index, so the class holds no state of its
' own. Because every item is found by position alone, the order of sections and parameters stored
' in the .rpt is what these accessors depend on.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class CopiaCrystalReportTicketPagoPorEvento
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    
    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name of the embedded layout. Assignments are dropped, so the value stays
            ' the same for the life of the object.
            Return "CopiaCrystalReportTicketPagoPorEvento.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant True; values assigned to it are ignored.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Root namespace plus file name, which is the manifest resource name the layout is
            ' read from. This string has to track any rename of the .rpt or of the project's root
            ' namespace.
            Return "WindowsApplication1.CopiaCrystalReportTicketPagoPorEvento.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' This attribute pair hides the member from the property grid and from designer-generated
    ''' code. It is repeated on every accessor below.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections use zero-based indexes: Section1 maps to Sections(0), so SectionN reads
            ' Sections(N - 1).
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
            ' Index 4 is the last section this class exposes. Any further sections in the layout
            ' can be reached only through ReportDefinition.Sections directly.
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_sucursal() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters follow the same zero-based rule against DataDefinition.ParameterFields.
            ' Index 0 is whichever parameter comes first in the layout, whatever its name.
            Return MyBase.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_fechahora() As CrystalDecisions.Shared.IParameterField
        Get
            ' Second parameter, at index 1. Inserting a parameter ahead of it in the .rpt would
            ' shift this accessor and every later one by one position.
            Return MyBase.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_texto() As CrystalDecisions.Shared.IParameterField
        Get
            Return MyBase.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_recibe() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 3. The pairing of property name to index is fixed only in this class, so
            ' renaming a parameter in the .rpt does not change which field is returned.
            Return MyBase.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_encargado() As CrystalDecisions.Shared.IParameterField
        Get
            Return MyBase.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_cantidad() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 5. This accessor sits between Parameter_encargado at 4 and
            ' Parameter_cantidad_letra at 6 purely by position.
            Return MyBase.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_cantidad_letra() As CrystalDecisions.Shared.IParameterField
        Get
            Return MyBase.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_evento() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 7, the eighth and last parameter read here, is the highest index this class
            ' expects the layout to provide.
            Return MyBase.DataDefinition.ParameterFields(7)
        End Get
    End Property
End Class
