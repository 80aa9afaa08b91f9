Option Strict Off
Option Explicit On

Partial Public Class DataSetTicketVenta
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtRespuestaPinpadDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtRespuestaPinpadRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtRespuestaPinpadRowDeleting As dtRespuestaPinpadRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event dtRespuestaPinpadRowDeleted As dtRespuestaPinpadRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtRespuestaPinpadRow(ByVal row As dtRespuestaPinpadRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtRespuestaPinpadRow( _
                    ByVal m_paywresult As String,  _
                    ByVal m_paywcode As String,  _
                    ByVal m_text As String,  _
                    ByVal m_getAffiliation As String,  _
                    ByVal m_getControlNumber As String,  _
                    ByVal m_GetCardType As String,  _
                    ByVal m_GetCardBrand As String,  _
                    ByVal m_GetIssuingBank As String,  _
                    ByVal m_GetAuthResult As String,  _
                    ByVal m_GetAuthCode As String,  _
                    ByVal m_GetAuthReqDate As String,  _
                    ByVal m_GetCustRespDate As String,  _
                    ByVal m_GetAuthRespDate As String,  _
                    ByVal m_GetBin As String,  _
                    ByVal m_GetPan As String,  _
                    ByVal m_GetCardExpireDate As String,  _
                    ByVal m_GetEntryMode As String,  _
                    ByVal m_GetCommConf As String,  _
                    ByVal m_GetPaywReference As String) As dtRespuestaPinpadRow
            Dim rowdtRespuestaPinpadRow As dtRespuestaPinpadRow = CType(Me.NewRow,dtRespuestaPinpadRow)
            Dim columnValuesArray() As Object = New Object() {m_paywresult, m_paywcode, m_text, m_getAffiliation, m_getControlNumber, m_GetCardType, m_GetCardBrand, m_GetIssuingBank, m_GetAuthResult, m_GetAuthCode, m_GetAuthReqDate, m_GetCustRespDate, m_GetAuthRespDate, m_GetBin, m_GetPan, m_GetCardExpireDate, m_GetEntryMode, m_GetCommConf, m_GetPaywReference}
            rowdtRespuestaPinpadRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtRespuestaPinpadRow)
            Return rowdtRespuestaPinpadRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtRespuestaPinpadDataTable = CType(MyBase.Clone,dtRespuestaPinpadDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtRespuestaPinpadDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnm_paywresult = MyBase.Columns("m_paywresult")
            Me.columnm_paywcode = MyBase.Columns("m_paywcode")
            Me.columnm_text = MyBase.Columns("m_text")
            Me.columnm_getAffiliation = MyBase.Columns("m_getAffiliation")
            Me.columnm_getControlNumber = MyBase.Columns("m_getControlNumber")
            Me.columnm_GetCardType = MyBase.Columns("m_GetCardType")
            Me.columnm_GetCardBrand = MyBase.Columns("m_GetCardBrand")
            Me.columnm_GetIssuingBank = MyBase.Columns("m_GetIssuingBank")
            Me.columnm_GetAuthResult = MyBase.Columns("m_GetAuthResult")
            Me.columnm_GetAuthCode = MyBase.Columns("m_GetAuthCode")
            Me.columnm_GetAuthReqDate = MyBase.Columns("m_GetAuthReqDate")
            Me.columnm_GetCustRespDate = MyBase.Columns("m_GetCustRespDate")
            Me.columnm_GetAuthRespDate = MyBase.Columns("m_GetAuthRespDate")
            Me.columnm_GetBin = MyBase.Columns("m_GetBin")
            Me.columnm_GetPan = MyBase.Columns("m_GetPan")
            Me.columnm_GetCardExpireDate = MyBase.Columns("m_GetCardExpireDate")
            Me.columnm_GetEntryMode = MyBase.Columns("m_GetEntryMode")
            Me.columnm_GetCommConf = MyBase.Columns("m_GetCommConf")
            Me.columnm_GetPaywReference = MyBase.Columns("m_GetPaywReference")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnm_paywresult = New Global.System.Data.DataColumn("m_paywresult", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_paywresult)
            Me.columnm_paywcode = New Global.System.Data.DataColumn("m_paywcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_paywcode)
            Me.columnm_text = New Global.System.Data.DataColumn("m_text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_text)
            Me.columnm_getAffiliation = New Global.System.Data.DataColumn("m_getAffiliation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_getAffiliation)
            Me.columnm_getControlNumber = New Global.System.Data.DataColumn("m_getControlNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_getControlNumber)
            Me.columnm_GetCardType = New Global.System.Data.DataColumn("m_GetCardType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetCardType)
            Me.columnm_GetCardBrand = New Global.System.Data.DataColumn("m_GetCardBrand", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetCardBrand)
            Me.columnm_GetIssuingBank = New Global.System.Data.DataColumn("m_GetIssuingBank", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetIssuingBank)
            Me.columnm_GetAuthResult = New Global.System.Data.DataColumn("m_GetAuthResult", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetAuthResult)
            Me.columnm_GetAuthCode = New Global.System.Data.DataColumn("m_GetAuthCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetAuthCode)
            Me.columnm_GetAuthReqDate = New Global.System.Data.DataColumn("m_GetAuthReqDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetAuthReqDate)
            Me.columnm_GetCustRespDate = New Global.System.Data.DataColumn("m_GetCustRespDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetCustRespDate)
            Me.columnm_GetAuthRespDate = New Global.System.Data.DataColumn("m_GetAuthRespDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetAuthRespDate)
            Me.columnm_GetBin = New Global.System.Data.DataColumn("m_GetBin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetBin)
            Me.columnm_GetPan = New Global.System.Data.DataColumn("m_GetPan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetPan)
            Me.columnm_GetCardExpireDate = New Global.System.Data.DataColumn("m_GetCardExpireDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetCardExpireDate)
            Me.columnm_GetEntryMode = New Global.System.Data.DataColumn("m_GetEntryMode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetEntryMode)
            Me.columnm_GetCommConf = New Global.System.Data.DataColumn("m_GetCommConf", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetCommConf)
            Me.columnm_GetPaywReference = New Global.System.Data.DataColumn("m_GetPaywReference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_GetPaywReference)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtRespuestaPinpadRow() As dtRespuestaPinpadRow
            Return CType(Me.NewRow,dtRespuestaPinpadRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtRespuestaPinpadRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtRespuestaPinpadRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtRespuestaPinpadRowChangedEvent) Is Nothing) Then
                RaiseEvent dtRespuestaPinpadRowChanged(Me, New dtRespuestaPinpadRowChangeEvent(CType(e.Row,dtRespuestaPinpadRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtRespuestaPinpadRowChangingEvent) Is Nothing) Then
                RaiseEvent dtRespuestaPinpadRowChanging(Me, New dtRespuestaPinpadRowChangeEvent(CType(e.Row,dtRespuestaPinpadRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtRespuestaPinpadRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtRespuestaPinpadRowDeleted(Me, New dtRespuestaPinpadRowChangeEvent(CType(e.Row,dtRespuestaPinpadRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtRespuestaPinpadRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtRespuestaPinpadRowDeleting(Me, New dtRespuestaPinpadRowChangeEvent(CType(e.Row,dtRespuestaPinpadRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtRespuestaPinpadRow(ByVal row As dtRespuestaPinpadRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetTicketVenta = New DataSetTicketVenta()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtRespuestaPinpadDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class VentaRow
        Inherits Global.System.Data.DataRow
        
        Private tableVenta As VentaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVenta = CType(Me.Table,VentaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property id_venta() As String
            Get
                Return CType(Me(Me.tableVenta.id_ventaColumn),String)
            End Get
            Set
                Me(Me.tableVenta.id_ventaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fechaalta() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.fechaaltaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fechaalta' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.fechaaltaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property hora() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.horaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'hora' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.horaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property id_cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.id_clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'id_cliente' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.id_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property id_sucursal() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.id_sucursalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'id_sucursal' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.id_sucursalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property totalpago() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVenta.totalpagoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'totalpago' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.totalpagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property efectivo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVenta.efectivoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'efectivo' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.efectivoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property id_tarjetapuntos() As String
            Get
                If Me.Isid_tarjetapuntosNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableVenta.id_tarjetapuntosColumn),String)
                End If
            End Get
            Set
                Me(Me.tableVenta.id_tarjetapuntosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cambio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVenta.cambioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cambio' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.cambioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property subtotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVenta.subtotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'subtotal' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.subtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tipoventa() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.tipoventaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'tipoventa' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.tipoventaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PARALLEVAR() As Short
            Get
                Try 
                    Return CType(Me(Me.tableVenta.PARALLEVARColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'PARALLEVAR' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.PARALLEVARColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property plataforma() As String
            Get
                Try 
                    Return CType(Me(Me.tableVenta.plataformaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'plataforma' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.plataformaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property comisiontarjeta() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVenta.comisiontarjetaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'comisiontarjeta' de la tabla 'venta' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVenta.comisiontarjetaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfechaaltaNull() As Boolean
            Return Me.IsNull(Me.tableVenta.fechaaltaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfechaaltaNull()
            Me(Me.tableVenta.fechaaltaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IshoraNull() As Boolean
            Return Me.IsNull(Me.tableVenta.horaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SethoraNull()
            Me(Me.tableVenta.horaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isid_clienteNull() As Boolean
            Return Me.IsNull(Me.tableVenta.id_clienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isid_tarjetapuntosNull() As Boolean
            Return Me.IsNull(Me.tableVenta.id_tarjetapuntosColumn)
        End Function
        
    End Class
    
End Class
