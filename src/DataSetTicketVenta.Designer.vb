'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSetTicketVenta"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DataSetTicketVenta
    Inherits Global.System.Data.DataSet
    
    Private tableVenta As VentaDataTable
    
    Private tablesucursal As sucursalDataTable
    
    Private tablecliente As clienteDataTable
    
    Private tabletarjetapuntos As tarjetapuntosDataTable
    
    Private tableventadetalle As ventadetalleDataTable
    
    Private tabledtPaquetesOperativos As dtPaquetesOperativosDataTable
    
    Private tabledtComisionEvento As dtComisionEventoDataTable
    
    Private tabledtPaquetesevento As dtPaqueteseventoDataTable
    
    Private tabledtDenominacionesRetiros As dtDenominacionesRetirosDataTable
    
    Private tabledtPaquetesOperativosDetalle As dtPaquetesOperativosDetalleDataTable
    
    Private tabledtImagen As dtImagenDataTable
    
    Private tabledtRespuestaPinpad As dtRespuestaPinpadDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("venta")) Is Nothing) Then
                MyBase.Tables.Add(New VentaDataTable(ds.Tables("venta")))
            End If
            If (Not (ds.Tables("sucursal")) Is Nothing) Then
                MyBase.Tables.Add(New sucursalDataTable(ds.Tables("sucursal")))
            End If
            If (Not (ds.Tables("cliente")) Is Nothing) Then
                MyBase.Tables.Add(New clienteDataTable(ds.Tables("cliente")))
            End If
            If (Not (ds.Tables("tarjetapuntos")) Is Nothing) Then
                MyBase.Tables.Add(New tarjetapuntosDataTable(ds.Tables("tarjetapuntos")))
            End If
            If (Not (ds.Tables("ventadetalle")) Is Nothing) Then
                MyBase.Tables.Add(New ventadetalleDataTable(ds.Tables("ventadetalle")))
            End If
            If (Not (ds.Tables("dtPaquetesOperativos")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaquetesOperativosDataTable(ds.Tables("dtPaquetesOperativos")))
            End If
            If (Not (ds.Tables("dtComisionEvento")) Is Nothing) Then
                MyBase.Tables.Add(New dtComisionEventoDataTable(ds.Tables("dtComisionEvento")))
            End If
            If (Not (ds.Tables("dtPaquetesevento")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaqueteseventoDataTable(ds.Tables("dtPaquetesevento")))
            End If
            If (Not (ds.Tables("dtDenominacionesRetiros")) Is Nothing) Then
                MyBase.Tables.Add(New dtDenominacionesRetirosDataTable(ds.Tables("dtDenominacionesRetiros")))
            End If
            If (Not (ds.Tables("dtPaquetesOperativosDetalle")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaquetesOperativosDetalleDataTable(ds.Tables("dtPaquetesOperativosDetalle")))
            End If
            If (Not (ds.Tables("dtImagen")) Is Nothing) Then
                MyBase.Tables.Add(New dtImagenDataTable(ds.Tables("dtImagen")))
            End If
            If (Not (ds.Tables("dtRespuestaPinpad")) Is Nothing) Then
                MyBase.Tables.Add(New dtRespuestaPinpadDataTable(ds.Tables("dtRespuestaPinpad")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Venta() As VentaDataTable
        Get
            Return Me.tableVenta
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sucursal() As sucursalDataTable
        Get
            Return Me.tablesucursal
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property cliente() As clienteDataTable
        Get
            Return Me.tablecliente
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tarjetapuntos() As tarjetapuntosDataTable
        Get
            Return Me.tabletarjetapuntos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ventadetalle() As ventadetalleDataTable
        Get
            Return Me.tableventadetalle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtPaquetesOperativos() As dtPaquetesOperativosDataTable
        Get
            Return Me.tabledtPaquetesOperativos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtComisionEvento() As dtComisionEventoDataTable
        Get
            Return Me.tabledtComisionEvento
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtPaquetesevento() As dtPaqueteseventoDataTable
        Get
            Return Me.tabledtPaquetesevento
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtDenominacionesRetiros() As dtDenominacionesRetirosDataTable
        Get
            Return Me.tabledtDenominacionesRetiros
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtPaquetesOperativosDetalle() As dtPaquetesOperativosDetalleDataTable
        Get
            Return Me.tabledtPaquetesOperativosDetalle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtImagen() As dtImagenDataTable
        Get
            Return Me.tabledtImagen
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtRespuestaPinpad() As dtRespuestaPinpadDataTable
        Get
            Return Me.tabledtRespuestaPinpad
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetTicketVenta = CType(MyBase.Clone,DataSetTicketVenta)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("venta")) Is Nothing) Then
                MyBase.Tables.Add(New VentaDataTable(ds.Tables("venta")))
            End If
            If (Not (ds.Tables("sucursal")) Is Nothing) Then
                MyBase.Tables.Add(New sucursalDataTable(ds.Tables("sucursal")))
            End If
            If (Not (ds.Tables("cliente")) Is Nothing) Then
                MyBase.Tables.Add(New clienteDataTable(ds.Tables("cliente")))
            End If
            If (Not (ds.Tables("tarjetapuntos")) Is Nothing) Then
                MyBase.Tables.Add(New tarjetapuntosDataTable(ds.Tables("tarjetapuntos")))
            End If
            If (Not (ds.Tables("ventadetalle")) Is Nothing) Then
                MyBase.Tables.Add(New ventadetalleDataTable(ds.Tables("ventadetalle")))
            End If
            If (Not (ds.Tables("dtPaquetesOperativos")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaquetesOperativosDataTable(ds.Tables("dtPaquetesOperativos")))
            End If
            If (Not (ds.Tables("dtComisionEvento")) Is Nothing) Then
                MyBase.Tables.Add(New dtComisionEventoDataTable(ds.Tables("dtComisionEvento")))
            End If
            If (Not (ds.Tables("dtPaquetesevento")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaqueteseventoDataTable(ds.Tables("dtPaquetesevento")))
            End If
            If (Not (ds.Tables("dtDenominacionesRetiros")) Is Nothing) Then
                MyBase.Tables.Add(New dtDenominacionesRetirosDataTable(ds.Tables("dtDenominacionesRetiros")))
            End If
            If (Not (ds.Tables("dtPaquetesOperativosDetalle")) Is Nothing) Then
                MyBase.Tables.Add(New dtPaquetesOperativosDetalleDataTable(ds.Tables("dtPaquetesOperativosDetalle")))
            End If
            If (Not (ds.Tables("dtImagen")) Is Nothing) Then
                MyBase.Tables.Add(New dtImagenDataTable(ds.Tables("dtImagen")))
            End If
            If (Not (ds.Tables("dtRespuestaPinpad")) Is Nothing) Then
                MyBase.Tables.Add(New dtRespuestaPinpadDataTable(ds.Tables("dtRespuestaPinpad")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableVenta = CType(MyBase.Tables("venta"),VentaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVenta) Is Nothing) Then
                Me.tableVenta.InitVars
            End If
        End If
        Me.tablesucursal = CType(MyBase.Tables("sucursal"),sucursalDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesucursal) Is Nothing) Then
                Me.tablesucursal.InitVars
            End If
        End If
        Me.tablecliente = CType(MyBase.Tables("cliente"),clienteDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecliente) Is Nothing) Then
                Me.tablecliente.InitVars
            End If
        End If
        Me.tabletarjetapuntos = CType(MyBase.Tables("tarjetapuntos"),tarjetapuntosDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletarjetapuntos) Is Nothing) Then
                Me.tabletarjetapuntos.InitVars
            End If
        End If
        Me.tableventadetalle = CType(MyBase.Tables("ventadetalle"),ventadetalleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableventadetalle) Is Nothing) Then
                Me.tableventadetalle.InitVars
            End If
        End If
        Me.tabledtPaquetesOperativos = CType(MyBase.Tables("dtPaquetesOperativos"),dtPaquetesOperativosDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtPaquetesOperativos) Is Nothing) Then
                Me.tabledtPaquetesOperativos.InitVars
            End If
        End If
        Me.tabledtComisionEvento = CType(MyBase.Tables("dtComisionEvento"),dtComisionEventoDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtComisionEvento) Is Nothing) Then
                Me.tabledtComisionEvento.InitVars
            End If
        End If
        Me.tabledtPaquetesevento = CType(MyBase.Tables("dtPaquetesevento"),dtPaqueteseventoDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtPaquetesevento) Is Nothing) Then
                Me.tabledtPaquetesevento.InitVars
            End If
        End If
        Me.tabledtDenominacionesRetiros = CType(MyBase.Tables("dtDenominacionesRetiros"),dtDenominacionesRetirosDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtDenominacionesRetiros) Is Nothing) Then
                Me.tabledtDenominacionesRetiros.InitVars
            End If
        End If
        Me.tabledtPaquetesOperativosDetalle = CType(MyBase.Tables("dtPaquetesOperativosDetalle"),dtPaquetesOperativosDetalleDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtPaquetesOperativosDetalle) Is Nothing) Then
                Me.tabledtPaquetesOperativosDetalle.InitVars
            End If
        End If
        Me.tabledtImagen = CType(MyBase.Tables("dtImagen"),dtImagenDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtImagen) Is Nothing) Then
                Me.tabledtImagen.InitVars
            End If
        End If
        Me.tabledtRespuestaPinpad = CType(MyBase.Tables("dtRespuestaPinpad"),dtRespuestaPinpadDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtRespuestaPinpad) Is Nothing) Then
                Me.tabledtRespuestaPinpad.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSetTicketVenta"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableVenta = New VentaDataTable()
        MyBase.Tables.Add(Me.tableVenta)
        Me.tablesucursal = New sucursalDataTable()
        MyBase.Tables.Add(Me.tablesucursal)
        Me.tablecliente = New clienteDataTable()
        MyBase.Tables.Add(Me.tablecliente)
        Me.tabletarjetapuntos = New tarjetapuntosDataTable()
        MyBase.Tables.Add(Me.tabletarjetapuntos)
        Me.tableventadetalle = New ventadetalleDataTable()
        MyBase.Tables.Add(Me.tableventadetalle)
        Me.tabledtPaquetesOperativos = New dtPaquetesOperativosDataTable()
        MyBase.Tables.Add(Me.tabledtPaquetesOperativos)
        Me.tabledtComisionEvento = New dtComisionEventoDataTable()
        MyBase.Tables.Add(Me.tabledtComisionEvento)
        Me.tabledtPaquetesevento = New dtPaqueteseventoDataTable()
        MyBase.Tables.Add(Me.tabledtPaquetesevento)
        Me.tabledtDenominacionesRetiros = New dtDenominacionesRetirosDataTable()
        MyBase.Tables.Add(Me.tabledtDenominacionesRetiros)
        Me.tabledtPaquetesOperativosDetalle = New dtPaquetesOperativosDetalleDataTable()
        MyBase.Tables.Add(Me.tabledtPaquetesOperativosDetalle)
        Me.tabledtImagen = New dtImagenDataTable()
        MyBase.Tables.Add(Me.tabledtImagen)
        Me.tabledtRespuestaPinpad = New dtRespuestaPinpadDataTable()
        MyBase.Tables.Add(Me.tabledtRespuestaPinpad)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeVenta() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesucursal() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializecliente() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetarjetapuntos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeventadetalle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtPaquetesOperativos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtComisionEvento() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtPaquetesevento() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtDenominacionesRetiros() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtPaquetesOperativosDetalle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtImagen() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedtRespuestaPinpad() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
End Class
