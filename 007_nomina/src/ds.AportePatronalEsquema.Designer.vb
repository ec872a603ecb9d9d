Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_nom_nomina_detalle_aporte_patronalDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_nom_nomina_detalle_aporte_patronalRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnide_nomina_concepto = MyBase.Columns("ide_nomina_concepto")
            Me.columndias_laborados = MyBase.Columns("dias_laborados")
            Me.columnhoras_laboradas = MyBase.Columns("horas_laboradas")
            Me.columnide_concepto = MyBase.Columns("ide_concepto")
            Me.columnnom_concepto = MyBase.Columns("nom_concepto")
            Me.columnporcentaje = MyBase.Columns("porcentaje")
            Me.columnvalor_fijo = MyBase.Columns("valor_fijo")
            Me.columnbase = MyBase.Columns("base")
            Me.columnconcepto_ley = MyBase.Columns("concepto_ley")
            Me.columntipo = MyBase.Columns("tipo")
            Me.columnide_nomina = MyBase.Columns("ide_nomina")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnfecha_generacion = MyBase.Columns("fecha_generacion")
            Me.columnfrecuencia_desde = MyBase.Columns("frecuencia_desde")
            Me.columnfrecuencia_hasta = MyBase.Columns("frecuencia_hasta")
            Me.columncerrada = MyBase.Columns("cerrada")
            Me.columnnumero_dias = MyBase.Columns("numero_dias")
            Me.columnide_tercero_cargo = MyBase.Columns("ide_tercero_cargo")
            Me.columncod_tercero = MyBase.Columns("cod_tercero")
            Me.columnnit_tercero_personal = MyBase.Columns("nit_tercero_personal")
            Me.columnnom_tercero_personal = MyBase.Columns("nom_tercero_personal")
            Me.columncod_cargo_personal = MyBase.Columns("cod_cargo_personal")
            Me.columnnom_cargo_personal = MyBase.Columns("nom_cargo_personal")
            Me.columncod_centro_utilidad_personal = MyBase.Columns("cod_centro_utilidad_personal")
            Me.columnnom_centro_utilidad_personal = MyBase.Columns("nom_centro_utilidad_personal")
            Me.columnsalario_basico = MyBase.Columns("salario_basico")
            Me.columnide_usuario = MyBase.Columns("ide_usuario")
            Me.columnnom_usuario = MyBase.Columns("nom_usuario")
            Me.columnnom_completo = MyBase.Columns("nom_completo")
            Me.columnvalor_dia = MyBase.Columns("valor_dia")
            Me.columnvalor_hora = MyBase.Columns("valor_hora")
            Me.columnvalor_porcentaje_mes = MyBase.Columns("valor_porcentaje_mes")
            Me.columnvalor_porcentaje_hora = MyBase.Columns("valor_porcentaje_hora")
            Me.columnvalor_porcentaje = MyBase.Columns("valor_porcentaje")
            Me.columnvalor_fijo_concepto = MyBase.Columns("valor_fijo_concepto")
            Me.columnsubtotal = MyBase.Columns("subtotal")
            Me.columnide_frecuencia_pago = MyBase.Columns("ide_frecuencia_pago")
            Me.columntotal_salario_basico = MyBase.Columns("total_salario_basico")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnide_nomina_concepto = New Global.System.Data.DataColumn("ide_nomina_concepto", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_nomina_concepto)
            Me.columndias_laborados = New Global.System.Data.DataColumn("dias_laborados", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndias_laborados)
            Me.columnhoras_laboradas = New Global.System.Data.DataColumn("horas_laboradas", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhoras_laboradas)
            Me.columnide_concepto = New Global.System.Data.DataColumn("ide_concepto", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_concepto)
            Me.columnnom_concepto = New Global.System.Data.DataColumn("nom_concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_concepto)
            Me.columnporcentaje = New Global.System.Data.DataColumn("porcentaje", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnporcentaje)
            Me.columnvalor_fijo = New Global.System.Data.DataColumn("valor_fijo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_fijo)
            Me.columnbase = New Global.System.Data.DataColumn("base", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbase)
            Me.columnconcepto_ley = New Global.System.Data.DataColumn("concepto_ley", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconcepto_ley)
            Me.columntipo = New Global.System.Data.DataColumn("tipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo)
            Me.columnide_nomina = New Global.System.Data.DataColumn("ide_nomina", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_nomina)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnfecha_generacion = New Global.System.Data.DataColumn("fecha_generacion", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha_generacion)
            Me.columnfrecuencia_desde = New Global.System.Data.DataColumn("frecuencia_desde", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrecuencia_desde)
            Me.columnfrecuencia_hasta = New Global.System.Data.DataColumn("frecuencia_hasta", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrecuencia_hasta)
            Me.columncerrada = New Global.System.Data.DataColumn("cerrada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncerrada)
            Me.columnnumero_dias = New Global.System.Data.DataColumn("numero_dias", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumero_dias)
            Me.columnide_tercero_cargo = New Global.System.Data.DataColumn("ide_tercero_cargo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_tercero_cargo)
            Me.columncod_tercero = New Global.System.Data.DataColumn("cod_tercero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_tercero)
            Me.columnnit_tercero_personal = New Global.System.Data.DataColumn("nit_tercero_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_tercero_personal)
            Me.columnnom_tercero_personal = New Global.System.Data.DataColumn("nom_tercero_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_tercero_personal)
            Me.columncod_cargo_personal = New Global.System.Data.DataColumn("cod_cargo_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_cargo_personal)
            Me.columnnom_cargo_personal = New Global.System.Data.DataColumn("nom_cargo_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_cargo_personal)
            Me.columncod_centro_utilidad_personal = New Global.System.Data.DataColumn("cod_centro_utilidad_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_centro_utilidad_personal)
            Me.columnnom_centro_utilidad_personal = New Global.System.Data.DataColumn("nom_centro_utilidad_personal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_centro_utilidad_personal)
            Me.columnsalario_basico = New Global.System.Data.DataColumn("salario_basico", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsalario_basico)
            Me.columnide_usuario = New Global.System.Data.DataColumn("ide_usuario", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_usuario)
            Me.columnnom_usuario = New Global.System.Data.DataColumn("nom_usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_usuario)
            Me.columnnom_completo = New Global.System.Data.DataColumn("nom_completo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_completo)
            Me.columnvalor_dia = New Global.System.Data.DataColumn("valor_dia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_dia)
            Me.columnvalor_hora = New Global.System.Data.DataColumn("valor_hora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_hora)
            Me.columnvalor_porcentaje_mes = New Global.System.Data.DataColumn("valor_porcentaje_mes", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_porcentaje_mes)
            Me.columnvalor_porcentaje_hora = New Global.System.Data.DataColumn("valor_porcentaje_hora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_porcentaje_hora)
            Me.columnvalor_porcentaje = New Global.System.Data.DataColumn("valor_porcentaje", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_porcentaje)
            Me.columnvalor_fijo_concepto = New Global.System.Data.DataColumn("valor_fijo_concepto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_fijo_concepto)
            Me.columnsubtotal = New Global.System.Data.DataColumn("subtotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotal)
            Me.columnide_frecuencia_pago = New Global.System.Data.DataColumn("ide_frecuencia_pago", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_frecuencia_pago)
            Me.columntotal_salario_basico = New Global.System.Data.DataColumn("total_salario_basico", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_salario_basico)
            Me.columnide_nomina_concepto.AllowDBNull = false
            Me.columndias_laborados.AllowDBNull = false
            Me.columnhoras_laboradas.AllowDBNull = false
            Me.columnide_concepto.AllowDBNull = false
            Me.columnnom_concepto.AllowDBNull = false
            Me.columnnom_concepto.MaxLength = 255
            Me.columnporcentaje.AllowDBNull = false
            Me.columnvalor_fijo.AllowDBNull = false
            Me.columnbase.AllowDBNull = false
            Me.columnbase.MaxLength = 1
            Me.columnconcepto_ley.AllowDBNull = false
            Me.columnconcepto_ley.MaxLength = 1
            Me.columntipo.AllowDBNull = false
            Me.columntipo.MaxLength = 2
            Me.columnide_nomina.AllowDBNull = false
            Me.columnfecha.AllowDBNull = false
            Me.columnfecha_generacion.AllowDBNull = false
            Me.columnfrecuencia_desde.AllowDBNull = false
            Me.columnfrecuencia_hasta.AllowDBNull = false
            Me.columncerrada.AllowDBNull = false
            Me.columncerrada.MaxLength = 1
            Me.columnnumero_dias.AllowDBNull = false
            Me.columnide_tercero_cargo.AllowDBNull = false
            Me.columncod_tercero.AllowDBNull = false
            Me.columncod_tercero.MaxLength = 5
            Me.columnnit_tercero_personal.AllowDBNull = false
            Me.columnnit_tercero_personal.MaxLength = 15
            Me.columnnom_tercero_personal.ReadOnly = true
            Me.columnnom_tercero_personal.MaxLength = 8000
            Me.columncod_cargo_personal.AllowDBNull = false
            Me.columncod_cargo_personal.MaxLength = 4
            Me.columnnom_cargo_personal.AllowDBNull = false
            Me.columnnom_cargo_personal.MaxLength = 255
            Me.columncod_centro_utilidad_personal.AllowDBNull = false
            Me.columncod_centro_utilidad_personal.MaxLength = 10
            Me.columnnom_centro_utilidad_personal.AllowDBNull = false
            Me.columnnom_centro_utilidad_personal.MaxLength = 30
            Me.columnsalario_basico.AllowDBNull = false
            Me.columnide_usuario.AllowDBNull = false
            Me.columnnom_usuario.MaxLength = 100
            Me.columnnom_completo.MaxLength = 50
            Me.columnvalor_dia.ReadOnly = true
            Me.columnvalor_hora.ReadOnly = true
            Me.columnvalor_porcentaje_mes.ReadOnly = true
            Me.columnvalor_porcentaje_hora.ReadOnly = true
            Me.columnvalor_porcentaje.ReadOnly = true
            Me.columnvalor_fijo_concepto.ReadOnly = true
            Me.columnsubtotal.ReadOnly = true
            Me.columnide_frecuencia_pago.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_nom_nomina_detalle_aporte_patronalRow() As view_nom_nomina_detalle_aporte_patronalRow
            Return CType(Me.NewRow,view_nom_nomina_detalle_aporte_patronalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_nom_nomina_detalle_aporte_patronalRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_nom_nomina_detalle_aporte_patronalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.view_nom_nomina_detalle_aporte_patronalRowChangedEvent) Is Nothing) Then
                RaiseEvent view_nom_nomina_detalle_aporte_patronalRowChanged(Me, New view_nom_nomina_detalle_aporte_patronalRowChangeEvent(CType(e.Row,view_nom_nomina_detalle_aporte_patronalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.view_nom_nomina_detalle_aporte_patronalRowChangingEvent) Is Nothing) Then
                RaiseEvent view_nom_nomina_detalle_aporte_patronalRowChanging(Me, New view_nom_nomina_detalle_aporte_patronalRowChangeEvent(CType(e.Row,view_nom_nomina_detalle_aporte_patronalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.view_nom_nomina_detalle_aporte_patronalRowDeletedEvent) Is Nothing) Then
                RaiseEvent view_nom_nomina_detalle_aporte_patronalRowDeleted(Me, New view_nom_nomina_detalle_aporte_patronalRowChangeEvent(CType(e.Row,view_nom_nomina_detalle_aporte_patronalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.view_nom_nomina_detalle_aporte_patronalRowDeletingEvent) Is Nothing) Then
                RaiseEvent view_nom_nomina_detalle_aporte_patronalRowDeleting(Me, New view_nom_nomina_detalle_aporte_patronalRowChangeEvent(CType(e.Row,view_nom_nomina_detalle_aporte_patronalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_nom_nomina_detalle_aporte_patronalRow(ByVal row As view_nom_nomina_detalle_aporte_patronalRow)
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
            attribute2.FixedValue = "view_nom_nomina_detalle_aporte_patronalDataTable"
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
    Partial Public Class nom_frecuencia_pagoDataTable
        Inherits Global.System.Data.TypedTableBase(Of nom_frecuencia_pagoRow)
        
        Private columnide_frecuencia_pago As Global.System.Data.DataColumn
        
        Private columnfrecuencia_desde As Global.System.Data.DataColumn
        
        Private columnfrecuencia_hasta As Global.System.Data.DataColumn
        
        Private columnnumero_dias As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "nom_frecuencia_pago"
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
        Public ReadOnly Property ide_frecuencia_pagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_frecuencia_pago
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property frecuencia_desdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrecuencia_desde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property frecuencia_hastaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrecuencia_hasta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property numero_diasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumero_dias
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As nom_frecuencia_pagoRow
            Get
                Return CType(Me.Rows(index),nom_frecuencia_pagoRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event nom_frecuencia_pagoRowChanging As nom_frecuencia_pagoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event nom_frecuencia_pagoRowChanged As nom_frecuencia_pagoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event nom_frecuencia_pagoRowDeleting As nom_frecuencia_pagoRowChangeEventHandler
        
    End Class
    
End Class
