Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class novedad_retroactivoDataTable
        Inherits Global.System.Data.TypedTableBase(Of novedad_retroactivoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_retroactivoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_retroactivo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_novedad_retroactivoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_novedad_retroactivo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property per_desdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnper_desde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property per_hastaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnper_hasta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As novedad_retroactivoRow
            Get
                Return CType(Me.Rows(index),novedad_retroactivoRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event novedad_retroactivoRowChanging As novedad_retroactivoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event novedad_retroactivoRowChanged As novedad_retroactivoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event novedad_retroactivoRowDeleting As novedad_retroactivoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event novedad_retroactivoRowDeleted As novedad_retroactivoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addnovedad_retroactivoRow(ByVal row As novedad_retroactivoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addnovedad_retroactivoRow(ByVal nit_ter As String, ByVal nom_ter As String, ByVal nom_retroactivo As String, ByVal val_novedad_retroactivo As Decimal, ByVal per_desde As Date, ByVal per_hasta As Date) As novedad_retroactivoRow
            Dim rownovedad_retroactivoRow As novedad_retroactivoRow = CType(Me.NewRow,novedad_retroactivoRow)
            Dim columnValuesArray() As Object = New Object() {nit_ter, nom_ter, nom_retroactivo, val_novedad_retroactivo, per_desde, per_hasta}
            rownovedad_retroactivoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rownovedad_retroactivoRow)
            Return rownovedad_retroactivoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As novedad_retroactivoDataTable = CType(MyBase.Clone,novedad_retroactivoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New novedad_retroactivoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnnit_ter = MyBase.Columns("nit_ter")
            Me.columnnom_ter = MyBase.Columns("nom_ter")
            Me.columnnom_retroactivo = MyBase.Columns("nom_retroactivo")
            Me.columnval_novedad_retroactivo = MyBase.Columns("val_novedad_retroactivo")
            Me.columnper_desde = MyBase.Columns("per_desde")
            Me.columnper_hasta = MyBase.Columns("per_hasta")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnnit_ter = New Global.System.Data.DataColumn("nit_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_ter)
            Me.columnnom_ter = New Global.System.Data.DataColumn("nom_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_ter)
            Me.columnnom_retroactivo = New Global.System.Data.DataColumn("nom_retroactivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_retroactivo)
            Me.columnval_novedad_retroactivo = New Global.System.Data.DataColumn("val_novedad_retroactivo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_novedad_retroactivo)
            Me.columnper_desde = New Global.System.Data.DataColumn("per_desde", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnper_desde)
            Me.columnper_hasta = New Global.System.Data.DataColumn("per_hasta", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnper_hasta)
            Me.columnnit_ter.AllowDBNull = false
            Me.columnnit_ter.MaxLength = 15
            Me.columnnom_ter.AllowDBNull = false
            Me.columnnom_ter.MaxLength = 60
            Me.columnnom_retroactivo.AllowDBNull = false
            Me.columnnom_retroactivo.MaxLength = 255
            Me.columnval_novedad_retroactivo.AllowDBNull = false
            Me.columnper_desde.AllowDBNull = false
            Me.columnper_hasta.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newnovedad_retroactivoRow() As novedad_retroactivoRow
            Return CType(Me.NewRow,novedad_retroactivoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New novedad_retroactivoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(novedad_retroactivoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.novedad_retroactivoRowChangedEvent) Is Nothing) Then
                RaiseEvent novedad_retroactivoRowChanged(Me, New novedad_retroactivoRowChangeEvent(CType(e.Row,novedad_retroactivoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.novedad_retroactivoRowChangingEvent) Is Nothing) Then
                RaiseEvent novedad_retroactivoRowChanging(Me, New novedad_retroactivoRowChangeEvent(CType(e.Row,novedad_retroactivoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.novedad_retroactivoRowDeletedEvent) Is Nothing) Then
                RaiseEvent novedad_retroactivoRowDeleted(Me, New novedad_retroactivoRowChangeEvent(CType(e.Row,novedad_retroactivoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.novedad_retroactivoRowDeletingEvent) Is Nothing) Then
                RaiseEvent novedad_retroactivoRowDeleting(Me, New novedad_retroactivoRowChangeEvent(CType(e.Row,novedad_retroactivoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removenovedad_retroactivoRow(ByVal row As novedad_retroactivoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ds = New ds()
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
            attribute2.FixedValue = "novedad_retroactivoDataTable"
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
    Partial Public Class view_nom_nomina_detalle_aporte_patronalRow
        Inherits Global.System.Data.DataRow
        
        Private tableview_nom_nomina_detalle_aporte_patronal As view_nom_nomina_detalle_aporte_patronalDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableview_nom_nomina_detalle_aporte_patronal = CType(Me.Table,view_nom_nomina_detalle_aporte_patronalDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_nomina_concepto() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_nomina_conceptoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_nomina_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dias_laborados() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.dias_laboradosColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.dias_laboradosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property horas_laboradas() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.horas_laboradasColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.horas_laboradasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_concepto() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_conceptoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_concepto() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_conceptoColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property porcentaje() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.porcentajeColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.porcentajeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_fijo() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijoColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property base() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.baseColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.baseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property concepto_ley() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.concepto_leyColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.concepto_leyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tipo() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.tipoColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.tipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_nomina() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_nominaColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_nominaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fecha() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.fechaColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.fechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fecha_generacion() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.fecha_generacionColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.fecha_generacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_desde() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.frecuencia_desdeColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.frecuencia_desdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_hasta() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.frecuencia_hastaColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.frecuencia_hastaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cerrada() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cerradaColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cerradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property numero_dias() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.numero_diasColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.numero_diasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_tercero_cargo() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_tercero_cargoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_tercero_cargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_tercero() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_terceroColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_terceroColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
