' Defines a form with a three-column detail grid, a maximum label and helper objects created with
' the form; the constructor builds the designer controls, and Dispose frees the component
' container before the base form.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports Gma.QrCodeNet.Encoding
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMermaSucursal

    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ARTICULODETALLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDADDETALLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDADREVISADA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridBusquedaCodigoDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents lblMaximo As System.Windows.Forms.Label

    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    Dim compra As ClassCompra
    Dim perfil As New ClassPerfiles
    Dim huella As New ClassHuella
    Dim id_usuarioautorizo As Integer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this field's events once an instance is assigned.
    ''' </summary>
    Dim WithEvents mClassArticulo As BusquedaGrid
    Dim WithEvents mClassArticuloRevisado As BusquedaGrid

    ''' <summary>
    ''' Field initializers run before this body, so the helper objects already exist when the
    ''' controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if freeing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
