Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_articuloDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_articuloRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_articuloRowChanging As view_alm_articuloRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_articuloRowChanged As view_alm_articuloRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_articuloRowDeleting As view_alm_articuloRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_articuloRowDeleted As view_alm_articuloRowChangeEventHandler
        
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_alm_articuloRow
            Get
                Return CType(Me.Rows(index),view_alm_articuloRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_alm_articuloRow(ByVal row As view_alm_articuloRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_alm_articuloRow( _
                    ByVal cod_articulo As String,  _
                    ByVal nom_articulo As String,  _
                    ByVal cod_presentacion As String,  _
                    ByVal car_articulo As String,  _
                    ByVal acc_articulo As String,  _
                    ByVal cod_unidad_medida As String,  _
                    ByVal can_articulo As Decimal,  _
                    ByVal val_promedio As Decimal,  _
                    ByVal pre_articulo As Decimal,  _
                    ByVal cod_subgrupo As String,  _
                    ByVal cod_modelo As String,  _
                    ByVal cod_referencia As String,  _
                    ByVal cod_marca As String,  _
                    ByVal cod_linea As String,  _
                    ByVal top_minimo As Short,  _
                    ByVal top_maximo As Short,  _
                    ByVal iva_articulo As Decimal,  _
                    ByVal nom_presentacion As String,  _
                    ByVal nom_unidad_medida As String,  _
                    ByVal nom_subgrupo As String,  _
                    ByVal cod_grupo As String,  _
                    ByVal nom_grupo As String,  _
                    ByVal nom_modelo As String,  _
                    ByVal nom_referencia As String,  _
                    ByVal nom_marca As String,  _
                    ByVal nom_linea As String) As view_alm_articuloRow
            Dim rowview_alm_articuloRow As view_alm_articuloRow = CType(Me.NewRow,view_alm_articuloRow)
            Dim columnValuesArray() As Object = New Object() {cod_articulo, nom_articulo, cod_presentacion, car_articulo, acc_articulo, cod_unidad_medida, can_articulo, val_promedio, pre_articulo, cod_subgrupo, cod_modelo, cod_referencia, cod_marca, cod_linea, top_minimo, top_maximo, iva_articulo, nom_presentacion, nom_unidad_medida, nom_subgrupo, cod_grupo, nom_grupo, nom_modelo, nom_referencia, nom_marca, nom_linea}
            rowview_alm_articuloRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_alm_articuloRow)
            Return rowview_alm_articuloRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindBycod_articulo(ByVal cod_articulo As String) As view_alm_articuloRow
            Return CType(Me.Rows.Find(New Object() {cod_articulo}),view_alm_articuloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_alm_articuloDataTable = CType(MyBase.Clone,view_alm_articuloDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_alm_articuloDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columncod_articulo = MyBase.Columns("cod_articulo")
            Me.columnnom_articulo = MyBase.Columns("nom_articulo")
            Me.columncod_presentacion = MyBase.Columns("cod_presentacion")
            Me.columncar_articulo = MyBase.Columns("car_articulo")
            Me.columnacc_articulo = MyBase.Columns("acc_articulo")
            Me.columncod_unidad_medida = MyBase.Columns("cod_unidad_medida")
            Me.columncan_articulo = MyBase.Columns("can_articulo")
            Me.columnval_promedio = MyBase.Columns("val_promedio")
            Me.columnpre_articulo = MyBase.Columns("pre_articulo")
            Me.columncod_subgrupo = MyBase.Columns("cod_subgrupo")
            Me.columncod_modelo = MyBase.Columns("cod_modelo")
            Me.columncod_referencia = MyBase.Columns("cod_referencia")
            Me.columncod_marca = MyBase.Columns("cod_marca")
            Me.columncod_linea = MyBase.Columns("cod_linea")
            Me.columntop_minimo = MyBase.Columns("top_minimo")
            Me.columntop_maximo = MyBase.Columns("top_maximo")
            Me.columniva_articulo = MyBase.Columns("iva_articulo")
            Me.columnnom_presentacion = MyBase.Columns("nom_presentacion")
            Me.columnnom_unidad_medida = MyBase.Columns("nom_unidad_medida")
            Me.columnnom_subgrupo = MyBase.Columns("nom_subgrupo")
            Me.columncod_grupo = MyBase.Columns("cod_grupo")
            Me.columnnom_grupo = MyBase.Columns("nom_grupo")
            Me.columnnom_modelo = MyBase.Columns("nom_modelo")
            Me.columnnom_referencia = MyBase.Columns("nom_referencia")
            Me.columnnom_marca = MyBase.Columns("nom_marca")
            Me.columnnom_linea = MyBase.Columns("nom_linea")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columncod_articulo = New Global.System.Data.DataColumn("cod_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_articulo)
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
            Me.columncan_articulo = New Global.System.Data.DataColumn("can_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncan_articulo)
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
            Me.columniva_articulo = New Global.System.Data.DataColumn("iva_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniva_articulo)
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columncod_articulo}, true))
            Me.columncod_articulo.AllowDBNull = false
            Me.columncod_articulo.Unique = true
            Me.columncod_articulo.MaxLength = 20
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
        Public Function Newview_alm_articuloRow() As view_alm_articuloRow
            Return CType(Me.NewRow,view_alm_articuloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_alm_articuloRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_alm_articuloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.view_alm_articuloRowChangedEvent) Is Nothing) Then
                RaiseEvent view_alm_articuloRowChanged(Me, New view_alm_articuloRowChangeEvent(CType(e.Row,view_alm_articuloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.view_alm_articuloRowChangingEvent) Is Nothing) Then
                RaiseEvent view_alm_articuloRowChanging(Me, New view_alm_articuloRowChangeEvent(CType(e.Row,view_alm_articuloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.view_alm_articuloRowDeletedEvent) Is Nothing) Then
                RaiseEvent view_alm_articuloRowDeleted(Me, New view_alm_articuloRowChangeEvent(CType(e.Row,view_alm_articuloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.view_alm_articuloRowDeletingEvent) Is Nothing) Then
                RaiseEvent view_alm_articuloRowDeleting(Me, New view_alm_articuloRowChangeEvent(CType(e.Row,view_alm_articuloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_alm_articuloRow(ByVal row As view_alm_articuloRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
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
            attribute2.FixedValue = "view_alm_articuloDataTable"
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
    Partial Public Class view_tercero_clienteDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_clienteRow)
        
        Private columncod_ter As Global.System.Data.DataColumn
        
        Private columnnit_ter As Global.System.Data.DataColumn
        
        Private columnnom_ter As Global.System.Data.DataColumn
        
        Private columnrep_legal As Global.System.Data.DataColumn
        
        Private columncla_ter As Global.System.Data.DataColumn
        
        Private columndir_ter As Global.System.Data.DataColumn
        
        Private columntel_ter As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columncod_tipo As Global.System.Data.DataColumn
        
        Private columnsex_tercero As Global.System.Data.DataColumn
        
        Private columnest_tercero As Global.System.Data.DataColumn
        
        Private columnfec_ingreso As Global.System.Data.DataColumn
        
        Private columnfax_tercero As Global.System.Data.DataColumn
        
        Private columnide_mun As Global.System.Data.DataColumn
        
        Private columnciudad As Global.System.Data.DataColumn
        
        Private columncod_mun As Global.System.Data.DataColumn
        
        Private columnnom_mun As Global.System.Data.DataColumn
        
        Private columncod_dep As Global.System.Data.DataColumn
        
        Private columnnom_dep As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_tercero_cliente"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nit_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnit_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property rep_legalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrep_legal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cla_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncla_ter
            End Get
        End Property
        
    End Class
    
End Class
