' Defines, for the typed DataSet DS, the quotation view table view_alm_cotizacionDataTable and the
' start of the remission view table view_alm_remisionDataTable. InitClass builds the quotation
' table's columns and its null, length and uniqueness rules. Rows are created through the base
' DataTable, which calls NewRowFromBuilder, so NewRow and the typed row factory both hand back
' view_alm_cotizacionRow objects. The row-event overrides forward each base notification into a
' typed event after the base has run. GetTypedTableSchema builds the XML schema type the
' serializer requests and registers the DS schema in the caller's schema set at most once per
' matching copy. The remission table's constructors cover fresh creation, cloning from another
' table and deserialization, and its column properties give typed access to its DataColumn fields.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Schema

Partial Public Class DS
    Inherits DataSet
    
    Partial Public Class view_alm_cotizacionDataTable
        Inherits TypedTableBase(Of view_alm_cotizacionRow)
        
        ''' <summary>
        ''' Builds every column of the quotation view in a fixed order, then applies the
        ''' constraints. Each column is created with MappingType.Element, so it is written as a
        ''' child element rather than an attribute when the table goes to XML. Adding the columns to
        ''' MyBase.Columns before setting AllowDBNull and MaxLength means the rules act on columns
        ''' that already belong to the table. The column order here is the ordinal order, so code
        ''' that reads columns by index depends on it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            ' num_cotizacion is a Decimal rather than an integer type, so row values must be
            ' Decimal-compatible.
            Me.columnnum_cotizacion = New DataColumn("num_cotizacion", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_cotizacion)
            Me.columnfec_cotizacion = New DataColumn("fec_cotizacion", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_cotizacion)
            Me.columnvig_cotizacion = New DataColumn("vig_cotizacion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvig_cotizacion)
            Me.columnfor_pago = New DataColumn("for_pago", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfor_pago)
            ' dia_credito and tie_entrega are Short columns, so values above 32767 cannot be
            ' stored in them.
            Me.columndia_credito = New DataColumn("dia_credito", GetType(Short), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndia_credito)
            Me.columntie_entrega = New DataColumn("tie_entrega", GetType(Short), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntie_entrega)
            Me.columndet_cotizacion = New DataColumn("det_cotizacion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndet_cotizacion)
            Me.columnobs_tiempo_entrega = New DataColumn("obs_tiempo_entrega", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs_tiempo_entrega)
            ' ide_usuario is an Integer column and is one of the columns that later rejects
            ' DBNull.
            Me.columnide_usuario = New DataColumn("ide_usuario", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_usuario)
            Me.columnnom_usuario = New DataColumn("nom_usuario", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_usuario)
            Me.columnnom_completo = New DataColumn("nom_completo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_completo)
            Me.columncod_ter_cliente = New DataColumn("cod_ter_cliente", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_cliente)
            Me.columnnit_cliente = New DataColumn("nit_cliente", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_cliente)
            Me.columnnom_cliente = New DataColumn("nom_cliente", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_cliente)
            Me.columnrep_legal = New DataColumn("rep_legal", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrep_legal)
            Me.columndir_cliente = New DataColumn("dir_cliente", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndir_cliente)
            Me.columntel_cliente = New DataColumn("tel_cliente", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel_cliente)
            Me.columnide_mun = New DataColumn("ide_mun", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun)
            Me.columnnom_mun = New DataColumn("nom_mun", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_mun)
            Me.columncod_ter_vendedor = New DataColumn("cod_ter_vendedor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_vendedor)
            Me.columnnit_vendedor = New DataColumn("nit_vendedor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_vendedor)
            Me.columnnom_vendedor = New DataColumn("nom_vendedor", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_vendedor)
            Me.columncod_dep = New DataColumn("cod_dep", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dep)
            Me.columnnom_dep = New DataColumn("nom_dep", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep)
            Me.columncod_articulo = New DataColumn("cod_articulo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_articulo)
            ' can_articulo is an Integer, while the money-like columns that follow (val_articulo,
            ' iva_articulo, des_articulo) are Decimal.
            Me.columncan_articulo = New DataColumn("can_articulo", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncan_articulo)
            Me.columnval_articulo = New DataColumn("val_articulo", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_articulo)
            Me.columniva_articulo = New DataColumn("iva_articulo", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniva_articulo)
            Me.columndes_articulo = New DataColumn("des_articulo", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndes_articulo)
            Me.columndescripcion = New DataColumn("descripcion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columnest_cotizacion = New DataColumn("est_cotizacion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnest_cotizacion)
            Me.columnnom_articulo = New DataColumn("nom_articulo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_articulo)
            Me.columncod_presentacion = New DataColumn("cod_presentacion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_presentacion)
            Me.columncar_articulo = New DataColumn("car_articulo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncar_articulo)
            Me.columnacc_articulo = New DataColumn("acc_articulo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnacc_articulo)
            Me.columncod_unidad_medida = New DataColumn("cod_unidad_medida", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_unidad_medida)
            Me.columnexistencias = New DataColumn("existencias", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexistencias)
            Me.columnval_promedio = New DataColumn("val_promedio", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_promedio)
            Me.columnpre_articulo = New DataColumn("pre_articulo", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpre_articulo)
            Me.columncod_subgrupo = New DataColumn("cod_subgrupo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_subgrupo)
            Me.columncod_modelo = New DataColumn("cod_modelo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_modelo)
            Me.columncod_referencia = New DataColumn("cod_referencia", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_referencia)
            Me.columncod_marca = New DataColumn("cod_marca", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_marca)
            Me.columncod_linea = New DataColumn("cod_linea", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_linea)
            ' top_minimo and top_maximo are Short columns with no null or length rule set below,
            ' so they accept DBNull.
            Me.columntop_minimo = New DataColumn("top_minimo", GetType(Short), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntop_minimo)
            Me.columntop_maximo = New DataColumn("top_maximo", GetType(Short), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntop_maximo)
            ' ivaarticulo is a separate Decimal column from iva_articulo. Both names are kept as
            ' they stand, and each one is its own column in the table.
            Me.columnivaarticulo = New DataColumn("ivaarticulo", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnivaarticulo)
            Me.columnnom_presentacion = New DataColumn("nom_presentacion", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_presentacion)
            Me.columnnom_unidad_medida = New DataColumn("nom_unidad_medida", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_unidad_medida)
            Me.columnnom_subgrupo = New DataColumn("nom_subgrupo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_subgrupo)
            Me.columncod_grupo = New DataColumn("cod_grupo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_grupo)
            Me.columnnom_grupo = New DataColumn("nom_grupo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_grupo)
            Me.columnnom_modelo = New DataColumn("nom_modelo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_modelo)
            Me.columnnom_referencia = New DataColumn("nom_referencia", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_referencia)
            Me.columnnom_marca = New DataColumn("nom_marca", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_marca)
            Me.columnnom_linea = New DataColumn("nom_linea", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_linea)
            ' The UniqueConstraint is created with isPrimaryKey set to true, so num_cotizacion
            ' becomes the table's primary key. Adding a second row with a num_cotizacion value
            ' already present raises a ConstraintException, and Rows.Find works by this column.
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnnum_cotizacion}, true))
            ' Key columns may not hold DBNull. A row added with this column left null is rejected
            ' with a NoNullAllowedException.
            Me.columnnum_cotizacion.AllowDBNull = false
            ' Setting Unique agrees with the primary-key constraint above, so both the column and
            ' the constraint enforce one row per quotation number.
            Me.columnnum_cotizacion.Unique = true
            Me.columnfec_cotizacion.AllowDBNull = false
            Me.columnvig_cotizacion.AllowDBNull = false
            ' MaxLength applies only to string columns. A vig_cotizacion value of three characters
            ' is accepted, but a four-character value is rejected with an ArgumentException when
            ' it is assigned.
            Me.columnvig_cotizacion.MaxLength = 3
            ' for_pago and est_cotizacion are limited to a single character each. These two
            ' columns still allow DBNull because AllowDBNull is never set to false for them.
            Me.columnfor_pago.MaxLength = 1
            Me.columndia_credito.AllowDBNull = false
            Me.columntie_entrega.AllowDBNull = false
            Me.columndet_cotizacion.MaxLength = 200
            Me.columnobs_tiempo_entrega.MaxLength = 255
            Me.columnide_usuario.AllowDBNull = false
            Me.columnnom_usuario.MaxLength = 100
            Me.columnnom_completo.MaxLength = 50
            ' The customer and seller codes are both required and capped at five characters. The
            ' descriptive customer and seller fields that follow stay nullable and only carry
            ' length limits.
            Me.columncod_ter_cliente.AllowDBNull = false
            Me.columncod_ter_cliente.MaxLength = 5
            Me.columnnit_cliente.MaxLength = 15
            Me.columnnom_cliente.MaxLength = 60
            Me.columnrep_legal.MaxLength = 60
            Me.columndir_cliente.MaxLength = 60
            Me.columntel_cliente.MaxLength = 40
            Me.columnide_mun.MaxLength = 5
            Me.columnnom_mun.MaxLength = 50
            Me.columncod_ter_vendedor.AllowDBNull = false
            Me.columncod_ter_vendedor.MaxLength = 5
            Me.columnnit_vendedor.MaxLength = 15
            Me.columnnom_vendedor.MaxLength = 60
            Me.columncod_dep.MaxLength = 2
            Me.columnnom_dep.MaxLength = 30
            ' cod_articulo and the numeric item fields after it must all be non-null for a row to
            ' be added. As a result, a row built from a source that lacks any of these values
            ' fails on insert.
            Me.columncod_articulo.AllowDBNull = false
            Me.columncod_articulo.MaxLength = 20
            Me.columncan_articulo.AllowDBNull = false
            Me.columnval_articulo.AllowDBNull = false
            Me.columniva_articulo.AllowDBNull = false
            Me.columndes_articulo.AllowDBNull = false
            Me.columndescripcion.MaxLength = 255
            Me.columnest_cotizacion.MaxLength = 1
            ' From here on, each catalogue code and name column (presentation, unit, subgroup,
            ' group, model, reference, brand, line) is required. The code columns are capped at
            ' two to six characters and the name columns at 255.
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
        
        ''' <summary>
        ''' Typed factory for new rows. The row is created detached, and it only joins the table
        ''' when it is passed to Rows.Add.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_alm_cotizacionRow() As view_alm_cotizacionRow
            ' The cast succeeds because NewRow goes through NewRowFromBuilder below, which builds
            ' a view_alm_cotizacionRow.
            Return CType(Me.NewRow,view_alm_cotizacionRow)
        End Function
        
        ''' <summary>
        ''' Called by DataTable whenever it needs a new row object, including NewRow and loads from
        ''' a database or XML, so that every row in this table is the typed row class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New view_alm_cotizacionRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row class it holds, and the base uses that type when it
        ''' creates typed row arrays.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(view_alm_cotizacionRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first so that DataTable's own RowChanged subscribers and
            ' internal bookkeeping see the change before the typed event is raised.
            MyBase.OnRowChanged(e)
            ' The typed event is raised only when at least one handler is attached. The event args
            ' carry the row, cast to the typed row class, together with the DataRowAction reported
            ' by the base.
            If (Not (Me.view_alm_cotizacionRowChangedEvent) Is Nothing) Then
                RaiseEvent view_alm_cotizacionRowChanged(Me, New view_alm_cotizacionRowChangeEvent(CType(e.Row,view_alm_cotizacionRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Runs before the change is committed, so a handler of the typed Changing event can
            ' still throw to stop the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.view_alm_cotizacionRowChangingEvent) Is Nothing) Then
                RaiseEvent view_alm_cotizacionRowChanging(Me, New view_alm_cotizacionRowChangeEvent(CType(e.Row,view_alm_cotizacionRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Deleted fires after the row is marked deleted. Reading current column values of
            ' e.Row at this point raises a DeletedRowInaccessibleException, so handlers must read
            ' the original version instead.
            MyBase.OnRowDeleted(e)
            If (Not (Me.view_alm_cotizacionRowDeletedEvent) Is Nothing) Then
                RaiseEvent view_alm_cotizacionRowDeleted(Me, New view_alm_cotizacionRowChangeEvent(CType(e.Row,view_alm_cotizacionRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row still holds its values, so this is the point at which
            ' handlers can inspect what is about to be deleted.
            MyBase.OnRowDeleting(e)
            If (Not (Me.view_alm_cotizacionRowDeletingEvent) Is Nothing) Then
                RaiseEvent view_alm_cotizacionRowDeleting(Me, New view_alm_cotizacionRowChangeEvent(CType(e.Row,view_alm_cotizacionRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove detaches the row outright instead of marking it deleted. No delete is
        ''' therefore recorded for a later adapter update, unlike calling Delete on the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_alm_cotizacionRow(ByVal row As view_alm_cotizacionRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type for this table when the serializer asks for it. The type
        ''' declares a sequence of any number of elements from the XML Schema namespace followed by
        ''' exactly one diffgram element, and it fixes the namespace and tableTypeName attributes.
        ''' The full DS schema is added to xs unless xs already holds a copy whose serialized bytes
        ''' match.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            ' A throwaway DS instance is created only to read its Namespace and its serializable
            ' schema. Building it runs the whole DataSet construction each time this method is
            ' called.
            Dim dsTemplate As DS = New DS()
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue means the inline schema elements may be
            ' absent or repeated any number of times.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates these elements only when a matching schema is available and
            ' skips them otherwise.
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram element
            ' after the schema part.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' FixedValue ties the namespace attribute to the DS namespace, so a document that
            ' gives any other value for this attribute does not validate.
            attribute1.FixedValue = dsTemplate.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "view_alm_cotizacionDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The DS schema's TargetNamespace decides whether a copy might already be registered
            ' in xs.
            Dim dsSchema As XmlSchema = dsTemplate.GetSchemaSerializable
            ' When xs has schemas under the same target namespace, each one is written out and
            ' compared with dsSchema as bytes. This keeps xs from gaining a duplicate schema when
            ' several typed tables of DS are serialized together.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As MemoryStream = New MemoryStream()
                Dim s2 As MemoryStream = New MemoryStream()
                Try 
                    Dim schema As XmlSchema = Nothing
                    ' dsSchema is written once into s1. Each candidate schema is then written into
                    ' s2 for the comparison.
                    dsSchema.Write(s1)
                    Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,XmlSchema)
                        ' s2 is emptied before each candidate is written, so bytes from an
                        ' earlier, longer schema cannot remain behind and change its length.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different lengths are skipped without a byte comparison. For
                        ' example, a 1200-byte s1 is never compared with a 1180-byte candidate.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams are rewound, and then one byte from each is read in
                            ' step. The loop stops when a pair differs or when s1 reaches its end.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 is treated as a match. The method then
                            ' returns type without adding dsSchema, and the Finally block still
                            ' closes both streams on this early return.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on every exit path, whether the method returns a match, falls through
                    ' or throws during Write, so both memory streams are always closed.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when xs has no schema under this target namespace, or when no candidate
            ' matched. The DS schema is added so that the tableTypeName and namespace attributes
            ' above resolve against it.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class view_alm_remisionDataTable
        Inherits TypedTableBase(Of view_alm_remisionRow)
        
        ''' <summary>
        ''' Creates an empty remission table named view_alm_remision. BeginInit and EndInit bracket
        ''' InitClass so that the table is set up as one batch before it is used.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_alm_remision"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies the naming and settings of an existing table into a new typed wrapper. Because
        ''' table.DataSet is dereferenced, the source table must belong to a DataSet.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' the value of its DataSet. Otherwise the new table keeps its default and can pick up
            ' the setting from whichever DataSet it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names. For example, a table set to es-CO
            ' inside a DataSet set to en-US gets es-CO copied over.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied, whatever the DataSet's settings. No
            ' columns or rows are copied by this constructor.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Deserialization path: the base constructor rebuilds the table's columns and data from
        ''' info, so InitClass is not called here. InitVars runs after the base has finished
        ''' rebuilding.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' These read-only properties hand out the column objects held in the table's column
        ''' fields. Callers can use them for Select expressions, sorting, lookups and typed row
        ''' access without spelling out column names as strings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property num_remisionColumn() As DataColumn
            Get
                Return Me.columnnum_remision
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fec_remisionColumn() As DataColumn
            Get
                Return Me.columnfec_remision
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property num_facturaColumn() As DataColumn
            Get
                Return Me.columnnum_factura
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property num_cotizacionColumn() As DataColumn
            Get
                Return Me.columnnum_cotizacion
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_ter_clienteColumn() As DataColumn
            Get
                Return Me.columncod_ter_cliente
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_ter_vendedorColumn() As DataColumn
            Get
                Return Me.columncod_ter_vendedor
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property det_remisionColumn() As DataColumn
            Get
                Return Me.columndet_remision
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tip_remisionColumn() As DataColumn
            Get
                Return Me.columntip_remision
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_usuarioColumn() As DataColumn
            Get
                Return Me.columnide_usuario
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_articuloColumn() As DataColumn
            Get
                Return Me.columncod_articulo
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property descripcionColumn() As DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property
        
        ''' <summary>
        ''' can_solicitada and can_atendida are exposed as separate columns, and each property
        ''' returns its own DataColumn field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_solicitadaColumn() As DataColumn
            Get
                Return Me.columncan_solicitada
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_atendidaColumn() As DataColumn
            Get
                Return Me.columncan_atendida
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_articuloColumn() As DataColumn
            Get
                Return Me.columnval_articulo
            End Get
        End Property
        
        ''' <summary>
        ''' Four public events expose the same moments as DataTable's RowChanging, RowChanged,
        ''' RowDeleting and RowDeleted. Subscribers attach handlers of type
        ''' view_alm_remisionRowChangeEventHandler instead of the untyped DataRowChangeEventHandler.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowChanging As view_alm_remisionRowChangeEventHandler
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowChanged As view_alm_remisionRowChangeEventHandler
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowDeleting As view_alm_remisionRowChangeEventHandler
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowDeleted As view_alm_remisionRowChangeEventHandler
        
    End Class
    
End Class
