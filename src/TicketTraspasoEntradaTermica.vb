' Wraps the transfer-entry ticket layout in a strongly typed ReportClass. The resource name
' properties point the base class at the embedded .rpt file. The read-only properties hand out the
' layout's five sections and its one parameter by position. Because all setters are empty, the
' resource names and the NewGenerator flag are fixed for every instance.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class TicketTraspasoEntradaTermica
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Gives only the file name, while the namespace-qualified name used for the embedded
            ' resource is in FullResourceName.
            Return "TicketTraspasoEntradaTermica.rpt"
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
            'Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' This string has to equal the embedded resource name of the .rpt, including the root
            ' namespace prefix, so renaming either the file or the namespace means updating it
            ' here.
            Return "WindowsApplication1.TicketTraspasoEntradaTermica.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Section Fields "

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each section property maps a fixed index into ReportDefinition.Sections. Section1 is
            ' index 0 and Section5 is index 4, so a layout change that reorders or removes
            ' sections shifts or breaks this mapping.
            Return Me.ReportDefinition.Sections(0)

        End Get
    End Property

    <Browsable(False)> _
           <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
           Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)

        End Get
    End Property

    <Browsable(False)> _
           <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)

        End Get
    End Property

    <Browsable(False)> _
           <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)

        End Get
    End Property

    <Browsable(False)> _
           <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)

        End Get
    End Property


#End Region

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_TRASPASO() As CrystalDecisions.Shared.IParameterField
        Get
            ' This returns whichever parameter comes first in the layout's definition, so the name
            ' Parameter_TRASPASO is correct only while that parameter stays at index 0.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
End Class
