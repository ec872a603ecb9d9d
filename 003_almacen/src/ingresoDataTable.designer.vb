Option Strict Off
Option Explicit On

<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
Public Class ingresoDataTable
    
    Private columnnum_ingreso As Global.System.Data.DataColumn
    
    Private columnfec_ingreso As Global.System.Data.DataColumn
    
    Private columncod_tipo_concepto As Global.System.Data.DataColumn
    
    Private columnnom_tipo_concepto As Global.System.Data.DataColumn
    
    Private columncan_articulo As Global.System.Data.DataColumn
    
    Private columnvalor As Global.System.Data.DataColumn
    
    Private columncod_ter As Global.System.Data.DataColumn
    
    Private columnnit_ter As Global.System.Data.DataColumn
    
    Private columnnom_ter As Global.System.Data.DataColumn
    
    Private columncodigo_debito As Global.System.Data.DataColumn
    
    Private columncuenta_debito As Global.System.Data.DataColumn
    
    Private columncodigo_credito As Global.System.Data.DataColumn
    
    Private columncuenta_credito As Global.System.Data.DataColumn
    
    Private columncodigo_presupuesto As Global.System.Data.DataColumn
    
    Private columncuenta_presupuesto As Global.System.Data.DataColumn
    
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
    Public ReadOnly Property can_articuloColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncan_articulo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property valorColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnvalor
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cod_terColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncod_ter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nit_terColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnit_ter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property nom_terColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columnnom_ter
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
    Public ReadOnly Property codigo_presupuestoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncodigo_presupuesto
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property cuenta_presupuestoColumn() As Global.System.Data.DataColumn
        Get
            Return Me.columncuenta_presupuesto
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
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
        type.Attributes.Add(attribute1)
        Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
        attribute2.Name = "tableTypeName"
        attribute2.FixedValue = "ingresoDataTable"
        type.Attributes.Add(attribute2)
        type.Particle = sequence
        Return type
    End Function
End Class
