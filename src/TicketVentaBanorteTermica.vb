' Exposes the sale ticket layout as a strongly typed ReportClass. The resource name properties
' tell the base class which embedded .rpt to load, and their setters ignore any assignment. The
' read-only section properties reach the layout's first five sections by index. Unlike the other
' ticket report classes, this one exposes no parameter properties.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class TicketVentaBanorteTermica
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' This is the short file name, and the lookup by namespace-qualified name relies on
            ' FullResourceName below.
            Return "TicketVentaBanorteTermica.rpt"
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
            ' This has to match the assembly's embedded resource name exactly, including the root
            ' namespace prefix, or the layout cannot be found by this name.
            Return "WindowsApplication1.TicketVentaBanorteTermica.rpt"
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
            ' The five section properties are purely positional, covering indexes 0 to 4.
            ' Reordering sections in the .rpt changes what each one returns, and a layout with
            ' fewer sections makes the higher indexes invalid.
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

End Class
