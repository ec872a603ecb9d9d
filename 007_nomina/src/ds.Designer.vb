Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ds"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Private tableview_nom_nomina_detalle_aporte_patronal As view_nom_nomina_detalle_aporte_patronalDataTable
    
    Private tablenom_frecuencia_pago As nom_frecuencia_pagoDataTable
    
    Private tableview_nom_nomina As view_nom_nominaDataTable
    
    Private tablesalario_tercero As salario_terceroDataTable
    
    Private tableconfiguracion As configuracionDataTable
    
    Private tableview_nom_tercero_novedad_auxilio As view_nom_tercero_novedad_auxilioDataTable
    
    Private tablenovedad_bonificacion As novedad_bonificacionDataTable
    
    Private tablenovedad_deduccion As novedad_deduccionDataTable
    
    Private tablenovedad_descuento As novedad_descuentoDataTable
    
    Private tablenovedad_incentivo As novedad_incentivoDataTable
    
    Private tablenovedad_retroactivo As novedad_retroactivoDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
            If (Not (ds.Tables("view_nom_nomina_detalle_aporte_patronal")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_nomina_detalle_aporte_patronalDataTable(ds.Tables("view_nom_nomina_detalle_aporte_patronal")))
            End If
            If (Not (ds.Tables("nom_frecuencia_pago")) Is Nothing) Then
                MyBase.Tables.Add(New nom_frecuencia_pagoDataTable(ds.Tables("nom_frecuencia_pago")))
            End If
            If (Not (ds.Tables("view_nom_nomina")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_nominaDataTable(ds.Tables("view_nom_nomina")))
            End If
            If (Not (ds.Tables("salario_tercero")) Is Nothing) Then
                MyBase.Tables.Add(New salario_terceroDataTable(ds.Tables("salario_tercero")))
            End If
            If (Not (ds.Tables("configuracion")) Is Nothing) Then
                MyBase.Tables.Add(New configuracionDataTable(ds.Tables("configuracion")))
            End If
            If (Not (ds.Tables("view_nom_tercero_novedad_auxilio")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_tercero_novedad_auxilioDataTable(ds.Tables("view_nom_tercero_novedad_auxilio")))
            End If
            If (Not (ds.Tables("novedad_bonificacion")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_bonificacionDataTable(ds.Tables("novedad_bonificacion")))
            End If
            If (Not (ds.Tables("novedad_deduccion")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_deduccionDataTable(ds.Tables("novedad_deduccion")))
            End If
            If (Not (ds.Tables("novedad_descuento")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_descuentoDataTable(ds.Tables("novedad_descuento")))
            End If
            If (Not (ds.Tables("novedad_incentivo")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_incentivoDataTable(ds.Tables("novedad_incentivo")))
            End If
            If (Not (ds.Tables("novedad_retroactivo")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_retroactivoDataTable(ds.Tables("novedad_retroactivo")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_nom_nomina_detalle_aporte_patronal() As view_nom_nomina_detalle_aporte_patronalDataTable
        Get
            Return Me.tableview_nom_nomina_detalle_aporte_patronal
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property nom_frecuencia_pago() As nom_frecuencia_pagoDataTable
        Get
            Return Me.tablenom_frecuencia_pago
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_nom_nomina() As view_nom_nominaDataTable
        Get
            Return Me.tableview_nom_nomina
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property salario_tercero() As salario_terceroDataTable
        Get
            Return Me.tablesalario_tercero
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property configuracion() As configuracionDataTable
        Get
            Return Me.tableconfiguracion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_nom_tercero_novedad_auxilio() As view_nom_tercero_novedad_auxilioDataTable
        Get
            Return Me.tableview_nom_tercero_novedad_auxilio
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property novedad_bonificacion() As novedad_bonificacionDataTable
        Get
            Return Me.tablenovedad_bonificacion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property novedad_deduccion() As novedad_deduccionDataTable
        Get
            Return Me.tablenovedad_deduccion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property novedad_descuento() As novedad_descuentoDataTable
        Get
            Return Me.tablenovedad_descuento
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property novedad_incentivo() As novedad_incentivoDataTable
        Get
            Return Me.tablenovedad_incentivo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property novedad_retroactivo() As novedad_retroactivoDataTable
        Get
            Return Me.tablenovedad_retroactivo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ds = CType(MyBase.Clone,ds)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("view_nom_nomina_detalle_aporte_patronal")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_nomina_detalle_aporte_patronalDataTable(ds.Tables("view_nom_nomina_detalle_aporte_patronal")))
            End If
            If (Not (ds.Tables("nom_frecuencia_pago")) Is Nothing) Then
                MyBase.Tables.Add(New nom_frecuencia_pagoDataTable(ds.Tables("nom_frecuencia_pago")))
            End If
            If (Not (ds.Tables("view_nom_nomina")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_nominaDataTable(ds.Tables("view_nom_nomina")))
            End If
            If (Not (ds.Tables("salario_tercero")) Is Nothing) Then
                MyBase.Tables.Add(New salario_terceroDataTable(ds.Tables("salario_tercero")))
            End If
            If (Not (ds.Tables("configuracion")) Is Nothing) Then
                MyBase.Tables.Add(New configuracionDataTable(ds.Tables("configuracion")))
            End If
            If (Not (ds.Tables("view_nom_tercero_novedad_auxilio")) Is Nothing) Then
                MyBase.Tables.Add(New view_nom_tercero_novedad_auxilioDataTable(ds.Tables("view_nom_tercero_novedad_auxilio")))
            End If
            If (Not (ds.Tables("novedad_bonificacion")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_bonificacionDataTable(ds.Tables("novedad_bonificacion")))
            End If
            If (Not (ds.Tables("novedad_deduccion")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_deduccionDataTable(ds.Tables("novedad_deduccion")))
            End If
            If (Not (ds.Tables("novedad_descuento")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_descuentoDataTable(ds.Tables("novedad_descuento")))
            End If
            If (Not (ds.Tables("novedad_incentivo")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_incentivoDataTable(ds.Tables("novedad_incentivo")))
            End If
            If (Not (ds.Tables("novedad_retroactivo")) Is Nothing) Then
                MyBase.Tables.Add(New novedad_retroactivoDataTable(ds.Tables("novedad_retroactivo")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableview_nom_nomina_detalle_aporte_patronal = CType(MyBase.Tables("view_nom_nomina_detalle_aporte_patronal"),view_nom_nomina_detalle_aporte_patronalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_nom_nomina_detalle_aporte_patronal) Is Nothing) Then
                Me.tableview_nom_nomina_detalle_aporte_patronal.InitVars
            End If
        End If
        Me.tablenom_frecuencia_pago = CType(MyBase.Tables("nom_frecuencia_pago"),nom_frecuencia_pagoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenom_frecuencia_pago) Is Nothing) Then
                Me.tablenom_frecuencia_pago.InitVars
            End If
        End If
        Me.tableview_nom_nomina = CType(MyBase.Tables("view_nom_nomina"),view_nom_nominaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_nom_nomina) Is Nothing) Then
                Me.tableview_nom_nomina.InitVars
            End If
        End If
        Me.tablesalario_tercero = CType(MyBase.Tables("salario_tercero"),salario_terceroDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesalario_tercero) Is Nothing) Then
                Me.tablesalario_tercero.InitVars
            End If
        End If
        Me.tableconfiguracion = CType(MyBase.Tables("configuracion"),configuracionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableconfiguracion) Is Nothing) Then
                Me.tableconfiguracion.InitVars
            End If
        End If
        Me.tableview_nom_tercero_novedad_auxilio = CType(MyBase.Tables("view_nom_tercero_novedad_auxilio"),view_nom_tercero_novedad_auxilioDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_nom_tercero_novedad_auxilio) Is Nothing) Then
                Me.tableview_nom_tercero_novedad_auxilio.InitVars
            End If
        End If
        Me.tablenovedad_bonificacion = CType(MyBase.Tables("novedad_bonificacion"),novedad_bonificacionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenovedad_bonificacion) Is Nothing) Then
                Me.tablenovedad_bonificacion.InitVars
            End If
        End If
        Me.tablenovedad_deduccion = CType(MyBase.Tables("novedad_deduccion"),novedad_deduccionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenovedad_deduccion) Is Nothing) Then
                Me.tablenovedad_deduccion.InitVars
            End If
        End If
        Me.tablenovedad_descuento = CType(MyBase.Tables("novedad_descuento"),novedad_descuentoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenovedad_descuento) Is Nothing) Then
                Me.tablenovedad_descuento.InitVars
            End If
        End If
        Me.tablenovedad_incentivo = CType(MyBase.Tables("novedad_incentivo"),novedad_incentivoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenovedad_incentivo) Is Nothing) Then
                Me.tablenovedad_incentivo.InitVars
            End If
        End If
        Me.tablenovedad_retroactivo = CType(MyBase.Tables("novedad_retroactivo"),novedad_retroactivoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablenovedad_retroactivo) Is Nothing) Then
                Me.tablenovedad_retroactivo.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "ds"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ds.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableview_nom_nomina_detalle_aporte_patronal = New view_nom_nomina_detalle_aporte_patronalDataTable()
        MyBase.Tables.Add(Me.tableview_nom_nomina_detalle_aporte_patronal)
        Me.tablenom_frecuencia_pago = New nom_frecuencia_pagoDataTable()
        MyBase.Tables.Add(Me.tablenom_frecuencia_pago)
        Me.tableview_nom_nomina = New view_nom_nominaDataTable()
        MyBase.Tables.Add(Me.tableview_nom_nomina)
        Me.tablesalario_tercero = New salario_terceroDataTable()
        MyBase.Tables.Add(Me.tablesalario_tercero)
        Me.tableconfiguracion = New configuracionDataTable()
        MyBase.Tables.Add(Me.tableconfiguracion)
        Me.tableview_nom_tercero_novedad_auxilio = New view_nom_tercero_novedad_auxilioDataTable()
        MyBase.Tables.Add(Me.tableview_nom_tercero_novedad_auxilio)
        Me.tablenovedad_bonificacion = New novedad_bonificacionDataTable()
        MyBase.Tables.Add(Me.tablenovedad_bonificacion)
        Me.tablenovedad_deduccion = New novedad_deduccionDataTable()
        MyBase.Tables.Add(Me.tablenovedad_deduccion)
        Me.tablenovedad_descuento = New novedad_descuentoDataTable()
        MyBase.Tables.Add(Me.tablenovedad_descuento)
        Me.tablenovedad_incentivo = New novedad_incentivoDataTable()
        MyBase.Tables.Add(Me.tablenovedad_incentivo)
        Me.tablenovedad_retroactivo = New novedad_retroactivoDataTable()
        MyBase.Tables.Add(Me.tablenovedad_retroactivo)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_nom_nomina_detalle_aporte_patronal() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenom_frecuencia_pago() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_nom_nomina() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializesalario_tercero() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeconfiguracion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_nom_tercero_novedad_auxilio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenovedad_bonificacion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenovedad_deduccion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenovedad_descuento() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenovedad_incentivo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializenovedad_retroactivo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ds = New ds()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
