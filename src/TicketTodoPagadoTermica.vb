' Binds the paid-in-full ticket layout to a strongly typed ReportClass. The two resource name
' properties tell the base class which embedded .rpt file to use. The remaining read-only
' properties expose the layout's sections and its single parameter by position in the loaded
' definition. Every setter is empty, so neither the names nor the generator flag can be changed at
' run time.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class TicketTodoPagadoTermica
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' This is a short name with no namespace, and FullResourceName below carries the
            ' namespace-qualified form.
            Return "TicketTodoPagadoTermica.rpt"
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
            ' The root namespace prefix has to match the name under which the .rpt is embedded in
            ' this assembly. If the project's root namespace changes, this string has to change
            ' with it.
            Return "WindowsApplication1.TicketTodoPagadoTermica.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Section Fields "

    <Browsable(False)> _
       <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
       Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The sections are read by position, from index 0 to 4. If sections in the .rpt are
            ' reordered, each property returns a different section, and a layout with fewer than
            ' five sections leaves the higher indexes out of range.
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
    Public ReadOnly Property Parameter_tipoTicket() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 0 ties this property to the first parameter defined in the layout. If a
            ' parameter is added ahead of it in the .rpt, this property returns the wrong field.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class
