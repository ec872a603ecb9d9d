Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_remisionDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_remisionRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnnum_remision = New Global.System.Data.DataColumn("num_remision", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_remision)
            Me.columnfec_remision = New Global.System.Data.DataColumn("fec_remision", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_remision)
            Me.columnnum_factura = New Global.System.Data.DataColumn("num_factura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_factura)
            Me.columnnum_cotizacion = New Global.System.Data.DataColumn("num_cotizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_cotizacion)
            Me.columncod_ter_cliente = New Global.System.Data.DataColumn("cod_ter_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_cliente)
            Me.columncod_ter_vendedor = New Global.System.Data.DataColumn("cod_ter_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_vendedor)
            Me.columndet_remision = New Global.System.Data.DataColumn("det_remision", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndet_remision)
            Me.columntip_remision = New Global.System.Data.DataColumn("tip_remision", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntip_remision)
            Me.columnide_usuario = New Global.System.Data.DataColumn("ide_usuario", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_usuario)
            Me.columncod_articulo = New Global.System.Data.DataColumn("cod_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_articulo)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columncan_solicitada = New Global.System.Data.DataColumn("can_solicitada", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncan_solicitada)
            Me.columncan_atendida = New Global.System.Data.DataColumn("can_atendida", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncan_atendida)
            Me.columnval_articulo = New Global.System.Data.DataColumn("val_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_articulo)
            Me.columniva_articulo = New Global.System.Data.DataColumn("iva_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniva_articulo)
            Me.columndes_articulo = New Global.System.Data.DataColumn("des_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndes_articulo)
            Me.columnnom_usuario = New Global.System.Data.DataColumn("nom_usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_usuario)
            Me.columnnom_completo = New Global.System.Data.DataColumn("nom_completo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_completo)
            Me.columnnit_cliente = New Global.System.Data.DataColumn("nit_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_cliente)
            Me.columnnom_cliente = New Global.System.Data.DataColumn("nom_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_cliente)
            Me.columnrep_legal = New Global.System.Data.DataColumn("rep_legal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrep_legal)
            Me.columndir_ter = New Global.System.Data.DataColumn("dir_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndir_ter)
            Me.columntel_ter = New Global.System.Data.DataColumn("tel_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel_ter)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnide_mun = New Global.System.Data.DataColumn("ide_mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun)
            Me.columnnom_mun = New Global.System.Data.DataColumn("nom_mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_mun)
            Me.columnnit_vendedor = New Global.System.Data.DataColumn("nit_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_vendedor)
            Me.columnnom_vendedor = New Global.System.Data.DataColumn("nom_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_vendedor)
            Me.columncod_dep = New Global.System.Data.DataColumn("cod_dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dep)
            Me.columnnom_dep = New Global.System.Data.DataColumn("nom_dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep)
            Me.columnnom_articulo = New Global.System.Data.DataColumn("nom_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_articulo)
            Me.columncod_presentacion = New Global.System.Data.DataColumn("cod_presentacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_presentacion)
            Me.columncar_articulo = New Global.System.Data.DataColumn("car_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncar_articulo)
            Me.columnacc_articulo = New Global.System.Data.DataColumn("acc_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnacc_articulo)
            Me.columncod_unidad_medida = New Global.System.Data.DataColumn("cod_unidad_medida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_unidad_medida)
            Me.columnexistencias = New Global.System.Data.DataColumn("existencias", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexistencias)
            Me.columnval_promedio = New Global.System.Data.DataColumn("val_promedio", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_promedio)
            Me.columnpre_articulo = New Global.System.Data.DataColumn("pre_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpre_articulo)
            Me.columncod_subgrupo = New Global.System.Data.DataColumn("cod_subgrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_subgrupo)
            Me.columncod_modelo = New Global.System.Data.DataColumn("cod_modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_modelo)
            Me.columncod_referencia = New Global.System.Data.DataColumn("cod_referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_referencia)
            Me.columncod_marca = New Global.System.Data.DataColumn("cod_marca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_marca)
            Me.columncod_linea = New Global.System.Data.DataColumn("cod_linea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_linea)
            Me.columntop_minimo = New Global.System.Data.DataColumn("top_minimo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntop_minimo)
            Me.columntop_maximo = New Global.System.Data.DataColumn("top_maximo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntop_maximo)
            Me.columnivaarticulo = New Global.System.Data.DataColumn("ivaarticulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnivaarticulo)
            Me.columnnom_presentacion = New Global.System.Data.DataColumn("nom_presentacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_presentacion)
            Me.columnnom_unidad_medida = New Global.System.Data.DataColumn("nom_unidad_medida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_unidad_medida)
            Me.columnnom_subgrupo = New Global.System.Data.DataColumn("nom_subgrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_subgrupo)
            Me.columncod_grupo = New Global.System.Data.DataColumn("cod_grupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_grupo)
            Me.columnnom_grupo = New Global.System.Data.DataColumn("nom_grupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_grupo)
            Me.columnnom_modelo = New Global.System.Data.DataColumn("nom_modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_modelo)
            Me.columnnom_referencia = New Global.System.Data.DataColumn("nom_referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_referencia)
            Me.columnnom_marca = New Global.System.Data.DataColumn("nom_marca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_marca)
            Me.columnnom_linea = New Global.System.Data.DataColumn("nom_linea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_linea)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnnum_remision}, true))
            Me.columnnum_remision.AllowDBNull = false
            Me.columnnum_remision.Unique = true
            Me.columnfec_remision.AllowDBNull = false
            Me.columnnum_factura.MaxLength = 20
            Me.columnnum_cotizacion.MaxLength = 20
            Me.columncod_ter_cliente.AllowDBNull = false
            Me.columncod_ter_cliente.MaxLength = 15
            Me.columncod_ter_vendedor.AllowDBNull = false
            Me.columncod_ter_vendedor.MaxLength = 15
            Me.columndet_remision.MaxLength = 255
            Me.columntip_remision.MaxLength = 1
            Me.columnide_usuario.AllowDBNull = false
            Me.columncod_articulo.AllowDBNull = false
            Me.columncod_articulo.MaxLength = 20
            Me.columndescripcion.MaxLength = 255
            Me.columncan_solicitada.AllowDBNull = false
            Me.columncan_atendida.AllowDBNull = false
            Me.columnval_articulo.AllowDBNull = false
            Me.columniva_articulo.AllowDBNull = false
            Me.columndes_articulo.AllowDBNull = false
            Me.columnnom_usuario.MaxLength = 100
            Me.columnnom_completo.MaxLength = 50
            Me.columnnit_cliente.MaxLength = 15
            Me.columnnom_cliente.MaxLength = 60
            Me.columnrep_legal.MaxLength = 60
            Me.columndir_ter.MaxLength = 60
            Me.columntel_ter.MaxLength = 40
            Me.columnemail.MaxLength = 50
            Me.columnide_mun.MaxLength = 5
            Me.columnnom_mun.MaxLength = 50
            Me.columnnit_vendedor.MaxLength = 15
            Me.columnnom_vendedor.MaxLength = 60
            Me.columncod_dep.MaxLength = 2
            Me.columnnom_dep.MaxLength = 30
            Me.columnnom_articulo.AllowDBNull = false
            Me.columnnom_articulo.MaxLength = 255
            Me.columncod_presentacion.AllowDBNull = false
            Me.columncod_presentacion.MaxLength = 3
            Me.columncar_articulo.MaxLength = 255
            Me.columnacc_articulo.MaxLength = 255
            Me.columncod_unidad_medida.AllowDBNull = false
            Me.columncod_unidad_medida.MaxLength = 2
            Me.columncod_subgrupo.AllowDBNull = false
            Me.columncod_subgrupo.MaxLength = 6
            Me.columncod_modelo.AllowDBNull = false
            Me.columncod_modelo.MaxLength = 3
            Me.columncod_referencia.AllowDBNull = false
            Me.columncod_referencia.MaxLength = 3
            Me.columncod_marca.AllowDBNull = false
            Me.columncod_marca.MaxLength = 3
            Me.columncod_linea.AllowDBNull = false
            Me.columncod_linea.MaxLength = 3
            Me.columnnom_presentacion.AllowDBNull = false
            Me.columnnom_presentacion.MaxLength = 255
            Me.columnnom_unidad_medida.AllowDBNull = false
            Me.columnnom_unidad_medida.MaxLength = 255
            Me.columnnom_subgrupo.AllowDBNull = false
            Me.columnnom_subgrupo.MaxLength = 255
            Me.columncod_grupo.AllowDBNull = false
            Me.columncod_grupo.MaxLength = 3
            Me.columnnom_grupo.AllowDBNull = false
            Me.columnnom_grupo.MaxLength = 255
            Me.columnnom_modelo.AllowDBNull = false
            Me.columnnom_modelo.MaxLength = 255
            Me.columnnom_referencia.AllowDBNull = false
            Me.columnnom_referencia.MaxLength = 255
            Me.columnnom_marca.AllowDBNull = false
            Me.columnnom_marca.MaxLength = 255
            Me.columnnom_linea.AllowDBNull = false
            Me.columnnom_linea.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_alm_remisionRow() As view_alm_remisionRow
            Return CType(Me.NewRow,view_alm_remisionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_alm_remisionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_alm_remisionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.view_alm_remisionRowChangedEvent) Is Nothing) Then
                RaiseEvent view_alm_remisionRowChanged(Me, New view_alm_remisionRowChangeEvent(CType(e.Row,view_alm_remisionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.view_alm_remisionRowChangingEvent) Is Nothing) Then
                RaiseEvent view_alm_remisionRowChanging(Me, New view_alm_remisionRowChangeEvent(CType(e.Row,view_alm_remisionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.view_alm_remisionRowDeletedEvent) Is Nothing) Then
                RaiseEvent view_alm_remisionRowDeleted(Me, New view_alm_remisionRowChangeEvent(CType(e.Row,view_alm_remisionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.view_alm_remisionRowDeletingEvent) Is Nothing) Then
                RaiseEvent view_alm_remisionRowDeleting(Me, New view_alm_remisionRowChangeEvent(CType(e.Row,view_alm_remisionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_alm_remisionRow(row As view_alm_remisionRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DS = New DS()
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
            attribute2.FixedValue = "view_alm_remisionDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class view_alm_kardexDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_kardexRow)
        
        Private columnide_inventario As Global.System.Data.DataColumn
        
        Private columncod_articulo As Global.System.Data.DataColumn
        
        Private columnnum_ingreso_egreso As Global.System.Data.DataColumn
        
        Private columnnom_articulo As Global.System.Data.DataColumn
        
        Private columnfec_movimiento As Global.System.Data.DataColumn
        
        Private columncan_entrada As Global.System.Data.DataColumn
        
        Private columnval_unitario As Global.System.Data.DataColumn
        
        Private columncan_salida As Global.System.Data.DataColumn
        
        Private columncan_existencia As Global.System.Data.DataColumn
        
        Private columnval_promedio As Global.System.Data.DataColumn
        
        Private columninterno_externo As Global.System.Data.DataColumn
        
        Private columnent_dependencia As Global.System.Data.DataColumn
        
        Private columndet_movimiento As Global.System.Data.DataColumn
        
        Private columnnum_movimiento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_alm_kardex"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(info As Global.System.Runtime.Serialization.SerializationInfo, context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_inventarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_inventario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property num_ingreso_egresoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ingreso_egreso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fec_movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfec_movimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_entradaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncan_entrada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_unitarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_unitario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_salidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncan_salida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_existenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncan_existencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_promedioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_promedio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property interno_externoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterno_externo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ent_dependenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnent_dependencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property det_movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndet_movimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property num_movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_movimiento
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
        Public Default ReadOnly Property Item(index As Integer) As view_alm_kardexRow
            Get
                Return CType(Me.Rows(index),view_alm_kardexRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_kardexRowChanging As view_alm_kardexRowChangeEventHandler
        
    End Class
    
End Class
