' Binds the phone sale ticket layout to a strongly typed ReportClass. It uses the same resource
' name and section pattern as the other ticket reports but exposes six parameters. The resource
' name properties choose the embedded .rpt, and every setter is empty, so those names stay fixed.
' Each section and parameter property reads the loaded definition by fixed position, so the
' property order has to follow the order used in the layout.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class TicketVentaTelTermica
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' This is a short name without a namespace, and the qualified form the embedded
            ' resource is stored under is in FullResourceName.
            Return "TicketVentaTelTermica.rpt"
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
            ' If the .rpt file is renamed or the project's root namespace changes, this literal
            ' has to be updated to match the new embedded resource name.
            Return "WindowsApplication1.TicketVentaTelTermica.rpt"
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
            ' Sections are returned by index, with Section1 at index 0 and Section5 at index 4.
            ' The layout therefore needs at least five sections in this order, or these properties
            ' return the wrong section or fail.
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
            ' The six parameter properties cover ParameterFields indexes 0 to 5 in sequence. If a
            ' parameter is inserted, removed or reordered in the layout, every property after that
            ' point shifts, so the names stop matching the fields.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mensaje() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RazonSocial() As CrystalDecisions.Shared.IParameterField
        Get
            ' This is the third parameter, at index 2. The name Parameter_RazonSocial describes it
            ' correctly only while the layout keeps that parameter in third place.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_rfc() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_pagado() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False)> _
        <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imagen() As CrystalDecisions.Shared.IParameterField
        Get
            ' This is the last mapped parameter, at index 5. The layout needs at least six
            ' parameter fields for this property to return one.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
End Class
