Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ds"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class ds
    Inherits Global.System.Data.DataSet
    
    Private tableingreso_concepto_tipo As ingreso_concepto_tipoDataTable
    
    Private tableingreso_concepto_imprimir As ingreso_concepto_imprimirDataTable
    
    Private tableingreso As ingresoDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ingreso_concepto_tipo() As ingreso_concepto_tipoDataTable
        Get
            Return Me.tableingreso_concepto_tipo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ingreso_concepto_imprimir() As ingreso_concepto_imprimirDataTable
        Get
            Return Me.tableingreso_concepto_imprimir
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ingreso() As ingresoDataTable
        Get
            Return Me.tableingreso
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ds = CType(MyBase.Clone,ds)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "ds"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableingreso_concepto_tipo = New ingreso_concepto_tipoDataTable
        Me.tableingreso = New ingresoDataTable
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetercero() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeingreso_concepto_tipo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeingreso_concepto_imprimir() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeingreso() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        Me.InitVars
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = "http://www.w3.org/2001/XMLSchema"
        any1.MinOccurs = New Decimal(0)
        any1.MaxOccurs = Decimal.MaxValue
        any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any1)
        Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
        any2.MinOccurs = New Decimal(1)
        any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any2)
        Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute1.Name = "namespace"
        type.Attributes.Add(attribute1)
        Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute2.Name = "tableTypeName"
        attribute2.FixedValue = "terceroDataTable"
        type.Attributes.Add(attribute2)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub ingreso_concepto_tipoRowChangeEventHandler(ByVal sender As Object, ByVal e As ingreso_concepto_tipoRowChangeEvent)
    
    Public Delegate Sub ingreso_concepto_imprimirRowChangeEventHandler(ByVal sender As Object, ByVal e As ingreso_concepto_imprimirRowChangeEvent)
    
    Public Delegate Sub ingresoRowChangeEventHandler(ByVal sender As Object, ByVal e As ingresoRowChangeEvent)
    
    Public Delegate Sub terceroRowChangeEventHandler(ByVal sender As Object, ByVal e As terceroRowChangeEvent)
    
    Public Class DataTable1DataTable
    End Class
    
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
Public Class ingreso_concepto_tipoDataTable
    
    Private columncod_tipo_concepto As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto As Global.System.Data.DataColumn
    
    Private columnval_concepto As Global.System.Data.DataColumn
    
    Private columncodigo_debito As Global.System.Data.DataColumn
    
    Private columncuenta_debito As Global.System.Data.DataColumn
    
    Private columncodigo_credito As Global.System.Data.DataColumn
    
    Private columncuenta_credito As Global.System.Data.DataColumn
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub New(ByVal table As Global.System.Data.DataTable)
        MyBase.New
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_conceptoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_conceptoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property val_conceptoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnval_concepto
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property codigo_debitoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncodigo_debito
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cuenta_debitoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncuenta_debito
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property codigo_creditoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncodigo_credito
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cuenta_creditoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncuenta_credito
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = "http://www.w3.org/2001/XMLSchema"
        any1.MinOccurs = New Decimal(0)
        any1.MaxOccurs = Decimal.MaxValue
        any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any1)
        Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
        any2.MinOccurs = New Decimal(1)
        any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any2)
        Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute1.Name = "namespace"
        type.Attributes.Add(attribute1)
        Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute2.Name = "tableTypeName"
        attribute2.FixedValue = "ingreso_concepto_tipoDataTable"
        type.Attributes.Add(attribute2)
        type.Particle = sequence
        Return type
    End Function
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
Public Class ingreso_concepto_imprimirDataTable
    
    Private columnnum_ingreso As Global.System.Data.DataColumn
    
    Private columnfec_ingreso As Global.System.Data.DataColumn
    
    Private columnnit_tercero As Global.System.Data.DataColumn
    
    Private columnnom_tercero As Global.System.Data.DataColumn
    
    Private columnciudad As Global.System.Data.DataColumn
    
    Private columndireccion As Global.System.Data.DataColumn
    
    Private columntelefono As Global.System.Data.DataColumn
    
    Private columnval_letras As Global.System.Data.DataColumn
    
    Private columndet_ingreso As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto1 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto1 As Global.System.Data.DataColumn
    
    Private columncan_articulo1 As Global.System.Data.DataColumn
    
    Private columnvalor1 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto2 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto2 As Global.System.Data.DataColumn
    
    Private columncan_articulo2 As Global.System.Data.DataColumn
    
    Private columnvalor2 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto3 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto3 As Global.System.Data.DataColumn
    
    Private columncan_articulo3 As Global.System.Data.DataColumn
    
    Private columnvalor3 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto4 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto4 As Global.System.Data.DataColumn
    
    Private columncan_articulo4 As Global.System.Data.DataColumn
    
    Private columnvalor4 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto5 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto5 As Global.System.Data.DataColumn
    
    Private columncan_articulo5 As Global.System.Data.DataColumn
    
    Private columnvalor5 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto6 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto6 As Global.System.Data.DataColumn
    
    Private columncan_articulo6 As Global.System.Data.DataColumn
    
    Private columnvalor6 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto7 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto7 As Global.System.Data.DataColumn
    
    Private columncan_articulo7 As Global.System.Data.DataColumn
    
    Private columnvalor7 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto8 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto8 As Global.System.Data.DataColumn
    
    Private columncan_articulo8 As Global.System.Data.DataColumn
    
    Private columnvalor8 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto9 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto9 As Global.System.Data.DataColumn
    
    Private columncan_articulo9 As Global.System.Data.DataColumn
    
    Private columnvalor9 As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto10 As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto10 As Global.System.Data.DataColumn
    
    Private columncan_articulo10 As Global.System.Data.DataColumn
    
    Private columnvalor10 As Global.System.Data.DataColumn
    
    Private columnnom_usuario As Global.System.Data.DataColumn
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property num_ingresoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnum_ingreso
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property fec_ingresoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnfec_ingreso
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nit_terceroColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnit_tercero
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_terceroColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tercero
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnciudad
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property direccionColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columndireccion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property telefonoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columntelefono
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property val_letrasColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnval_letras
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property det_ingresoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columndet_ingreso
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto1Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto1Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo1Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor1Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto2Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto2Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo2Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor2Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto3Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto3Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo3Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor3Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto4Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto4Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo4Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor4Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto5Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto5Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo5Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor5Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto6Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto6
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto6Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto6
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo6Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo6
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor6Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor6
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto7Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto7Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo7Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor7Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto8Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto8
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto8Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto8
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo8Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo8
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor8Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor8
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto9Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto9
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto9Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto9
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo9Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo9
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor9Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor9
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_tipo_concepto10Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_tipo_concepto10
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_tipo_concepto10Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_tipo_concepto10
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property can_articulo10Column() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo10
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valor10Column() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor10
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_usuarioColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_usuario
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = "http://www.w3.org/2001/XMLSchema"
        any1.MinOccurs = New Decimal(0)
        any1.MaxOccurs = Decimal.MaxValue
        any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any1)
        Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
        any2.MinOccurs = New Decimal(1)
        any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
        sequence.Items.Add(any2)
        Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute1.Name = "namespace"
        type.Attributes.Add(attribute1)
        Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
        attribute2.Name = "tableTypeName"
        attribute2.FixedValue = "ingreso_concepto_imprimirDataTable"
        type.Attributes.Add(attribute2)
        type.Particle = sequence
        Return type
    End Function
End Class
