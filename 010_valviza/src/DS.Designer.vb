Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Private tableview_alm_cotizacion As view_alm_cotizacionDataTable
    
    Private tableview_alm_remision As view_alm_remisionDataTable
    
    Private tableview_alm_kardex As view_alm_kardexDataTable
    
    Private tableview_alm_articulo As view_alm_articuloDataTable
    
    Private tableview_tercero_cliente As view_tercero_clienteDataTable
    
    Private tableview_alm_factura As view_alm_facturaDataTable
    
    Private tablealm_bonos As alm_bonosDataTable
    
    Private tableparqueadero As parqueaderoDataTable
    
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
            Dim sourceSet As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            sourceSet.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (sourceSet.Tables("view_alm_cotizacion")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_cotizacionDataTable(sourceSet.Tables("view_alm_cotizacion")))
            End If
            If (Not (sourceSet.Tables("view_alm_remision")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_remisionDataTable(sourceSet.Tables("view_alm_remision")))
            End If
            If (Not (sourceSet.Tables("view_alm_kardex")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_kardexDataTable(sourceSet.Tables("view_alm_kardex")))
            End If
            If (Not (sourceSet.Tables("view_alm_articulo")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_articuloDataTable(sourceSet.Tables("view_alm_articulo")))
            End If
            If (Not (sourceSet.Tables("view_tercero_cliente")) Is Nothing) Then
                MyBase.Tables.Add(New view_tercero_clienteDataTable(sourceSet.Tables("view_tercero_cliente")))
            End If
            If (Not (sourceSet.Tables("view_alm_factura")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_facturaDataTable(sourceSet.Tables("view_alm_factura")))
            End If
            If (Not (sourceSet.Tables("alm_bonos")) Is Nothing) Then
                MyBase.Tables.Add(New alm_bonosDataTable(sourceSet.Tables("alm_bonos")))
            End If
            If (Not (sourceSet.Tables("parqueadero")) Is Nothing) Then
                MyBase.Tables.Add(New parqueaderoDataTable(sourceSet.Tables("parqueadero")))
            End If
            Me.DataSetName = sourceSet.DataSetName
            Me.Prefix = sourceSet.Prefix
            Me.Namespace = sourceSet.Namespace
            Me.Locale = sourceSet.Locale
            Me.CaseSensitive = sourceSet.CaseSensitive
            Me.EnforceConstraints = sourceSet.EnforceConstraints
            Me.Merge(sourceSet, false, Global.System.Data.MissingSchemaAction.Add)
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
    Public ReadOnly Property view_alm_cotizacion As view_alm_cotizacionDataTable
        Get
            Return Me.tableview_alm_cotizacion
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_alm_remision As view_alm_remisionDataTable
        Get
            Return Me.tableview_alm_remision
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_alm_kardex As view_alm_kardexDataTable
        Get
            Return Me.tableview_alm_kardex
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_alm_articulo As view_alm_articuloDataTable
        Get
            Return Me.tableview_alm_articulo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_tercero_cliente As view_tercero_clienteDataTable
        Get
            Return Me.tableview_tercero_cliente
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property view_alm_factura As view_alm_facturaDataTable
        Get
            Return Me.tableview_alm_factura
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property alm_bonos As alm_bonosDataTable
        Get
            Return Me.tablealm_bonos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property parqueadero As parqueaderoDataTable
        Get
            Return Me.tableparqueadero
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
    Public Shadows ReadOnly Property Tables As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations As Global.System.Data.DataRelationCollection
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
        Dim cln As DS = CType(MyBase.Clone,DS)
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
            Dim sourceSet As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            sourceSet.ReadXml(reader)
            If (Not (sourceSet.Tables("view_alm_cotizacion")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_cotizacionDataTable(sourceSet.Tables("view_alm_cotizacion")))
            End If
            If (Not (sourceSet.Tables("view_alm_remision")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_remisionDataTable(sourceSet.Tables("view_alm_remision")))
            End If
            If (Not (sourceSet.Tables("view_alm_kardex")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_kardexDataTable(sourceSet.Tables("view_alm_kardex")))
            End If
            If (Not (sourceSet.Tables("view_alm_articulo")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_articuloDataTable(sourceSet.Tables("view_alm_articulo")))
            End If
            If (Not (sourceSet.Tables("view_tercero_cliente")) Is Nothing) Then
                MyBase.Tables.Add(New view_tercero_clienteDataTable(sourceSet.Tables("view_tercero_cliente")))
            End If
            If (Not (sourceSet.Tables("view_alm_factura")) Is Nothing) Then
                MyBase.Tables.Add(New view_alm_facturaDataTable(sourceSet.Tables("view_alm_factura")))
            End If
            If (Not (sourceSet.Tables("alm_bonos")) Is Nothing) Then
                MyBase.Tables.Add(New alm_bonosDataTable(sourceSet.Tables("alm_bonos")))
            End If
            If (Not (sourceSet.Tables("parqueadero")) Is Nothing) Then
                MyBase.Tables.Add(New parqueaderoDataTable(sourceSet.Tables("parqueadero")))
            End If
            Me.DataSetName = sourceSet.DataSetName
            Me.Prefix = sourceSet.Prefix
            Me.Namespace = sourceSet.Namespace
            Me.Locale = sourceSet.Locale
            Me.CaseSensitive = sourceSet.CaseSensitive
            Me.EnforceConstraints = sourceSet.EnforceConstraints
            Me.Merge(sourceSet, false, Global.System.Data.MissingSchemaAction.Add)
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
        Me.tableview_alm_cotizacion = CType(MyBase.Tables("view_alm_cotizacion"),view_alm_cotizacionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_alm_cotizacion) Is Nothing) Then
                Me.tableview_alm_cotizacion.InitVars
            End If
        End If
        Me.tableview_alm_remision = CType(MyBase.Tables("view_alm_remision"),view_alm_remisionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_alm_remision) Is Nothing) Then
                Me.tableview_alm_remision.InitVars
            End If
        End If
        Me.tableview_alm_kardex = CType(MyBase.Tables("view_alm_kardex"),view_alm_kardexDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_alm_kardex) Is Nothing) Then
                Me.tableview_alm_kardex.InitVars
            End If
        End If
        Me.tableview_alm_articulo = CType(MyBase.Tables("view_alm_articulo"),view_alm_articuloDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_alm_articulo) Is Nothing) Then
                Me.tableview_alm_articulo.InitVars
            End If
        End If
        Me.tableview_tercero_cliente = CType(MyBase.Tables("view_tercero_cliente"),view_tercero_clienteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_tercero_cliente) Is Nothing) Then
                Me.tableview_tercero_cliente.InitVars
            End If
        End If
        Me.tableview_alm_factura = CType(MyBase.Tables("view_alm_factura"),view_alm_facturaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableview_alm_factura) Is Nothing) Then
                Me.tableview_alm_factura.InitVars
            End If
        End If
        Me.tablealm_bonos = CType(MyBase.Tables("alm_bonos"),alm_bonosDataTable)
        If (initTable = true) Then
            If (Not (Me.tablealm_bonos) Is Nothing) Then
                Me.tablealm_bonos.InitVars
            End If
        End If
        Me.tableparqueadero = CType(MyBase.Tables("parqueadero"),parqueaderoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableparqueadero) Is Nothing) Then
                Me.tableparqueadero.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DS.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableview_alm_cotizacion = New view_alm_cotizacionDataTable()
        MyBase.Tables.Add(Me.tableview_alm_cotizacion)
        Me.tableview_alm_remision = New view_alm_remisionDataTable()
        MyBase.Tables.Add(Me.tableview_alm_remision)
        Me.tableview_alm_kardex = New view_alm_kardexDataTable()
        MyBase.Tables.Add(Me.tableview_alm_kardex)
        Me.tableview_alm_articulo = New view_alm_articuloDataTable()
        MyBase.Tables.Add(Me.tableview_alm_articulo)
        Me.tableview_tercero_cliente = New view_tercero_clienteDataTable()
        MyBase.Tables.Add(Me.tableview_tercero_cliente)
        Me.tableview_alm_factura = New view_alm_facturaDataTable()
        MyBase.Tables.Add(Me.tableview_alm_factura)
        Me.tablealm_bonos = New alm_bonosDataTable()
        MyBase.Tables.Add(Me.tablealm_bonos)
        Me.tableparqueadero = New parqueaderoDataTable()
        MyBase.Tables.Add(Me.tableparqueadero)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_alm_cotizacion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_alm_remision() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_alm_kardex() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_alm_articulo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_tercero_cliente() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeview_alm_factura() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializealm_bonos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeparqueadero() As Boolean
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
        Dim typedSet As DS = New DS()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = typedSet.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = typedSet.GetSchemaSerializable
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class view_alm_cotizacionDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_cotizacionRow)
        
        Private columnnum_cotizacion As Global.System.Data.DataColumn
        
        Private columnfec_cotizacion As Global.System.Data.DataColumn
        
        Private columnvig_cotizacion As Global.System.Data.DataColumn
        
        Private columnfor_pago As Global.System.Data.DataColumn
        
        Private columndia_credito As Global.System.Data.DataColumn
        
        Private columntie_entrega As Global.System.Data.DataColumn
        
        Private columndet_cotizacion As Global.System.Data.DataColumn
        
        Private columnobs_tiempo_entrega As Global.System.Data.DataColumn
        
        Private columnide_usuario As Global.System.Data.DataColumn
        
        Private columnnom_usuario As Global.System.Data.DataColumn
        
        Private columnnom_completo As Global.System.Data.DataColumn
        
        Private columncod_ter_cliente As Global.System.Data.DataColumn
        
        Private columnnit_cliente As Global.System.Data.DataColumn
        
        Private columnnom_cliente As Global.System.Data.DataColumn
        
        Private columnrep_legal As Global.System.Data.DataColumn
        
        Private columndir_cliente As Global.System.Data.DataColumn
        
        Private columntel_cliente As Global.System.Data.DataColumn
        
        Private columnide_mun As Global.System.Data.DataColumn
        
        Private columnnom_mun As Global.System.Data.DataColumn
        
        Private columncod_ter_vendedor As Global.System.Data.DataColumn
        
        Private columnnit_vendedor As Global.System.Data.DataColumn
        
        Private columnnom_vendedor As Global.System.Data.DataColumn
        
        Private columncod_dep As Global.System.Data.DataColumn
        
        Private columnnom_dep As Global.System.Data.DataColumn
        
        Private columncod_articulo As Global.System.Data.DataColumn
        
        Private columncan_articulo As Global.System.Data.DataColumn
        
        Private columnval_articulo As Global.System.Data.DataColumn
        
        Private columniva_articulo As Global.System.Data.DataColumn
        
        Private columndes_articulo As Global.System.Data.DataColumn
        
        Private columndescripcion As Global.System.Data.DataColumn
        
        Private columnest_cotizacion As Global.System.Data.DataColumn
        
        Private columnnom_articulo As Global.System.Data.DataColumn
        
        Private columncod_presentacion As Global.System.Data.DataColumn
        
        Private columncar_articulo As Global.System.Data.DataColumn
        
        Private columnacc_articulo As Global.System.Data.DataColumn
        
        Private columncod_unidad_medida As Global.System.Data.DataColumn
        
        Private columnexistencias As Global.System.Data.DataColumn
        
        Private columnval_promedio As Global.System.Data.DataColumn
        
        Private columnpre_articulo As Global.System.Data.DataColumn
        
        Private columncod_subgrupo As Global.System.Data.DataColumn
        
        Private columncod_modelo As Global.System.Data.DataColumn
        
        Private columncod_referencia As Global.System.Data.DataColumn
        
        Private columncod_marca As Global.System.Data.DataColumn
        
        Private columncod_linea As Global.System.Data.DataColumn
        
        Private columntop_minimo As Global.System.Data.DataColumn
        
        Private columntop_maximo As Global.System.Data.DataColumn
        
        Private columnivaarticulo As Global.System.Data.DataColumn
        
        Private columnnom_presentacion As Global.System.Data.DataColumn
        
        Private columnnom_unidad_medida As Global.System.Data.DataColumn
        
        Private columnnom_subgrupo As Global.System.Data.DataColumn
        
        Private columncod_grupo As Global.System.Data.DataColumn
        
        Private columnnom_grupo As Global.System.Data.DataColumn
        
        Private columnnom_modelo As Global.System.Data.DataColumn
        
        Private columnnom_referencia As Global.System.Data.DataColumn
        
        Private columnnom_marca As Global.System.Data.DataColumn
        
        Private columnnom_linea As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_alm_cotizacion"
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
        Public ReadOnly Property num_cotizacionColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_cotizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fec_cotizacionColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnfec_cotizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property vig_cotizacionColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnvig_cotizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property for_pagoColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnfor_pago
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property dia_creditoColumn As Global.System.Data.DataColumn
            Get
                Return Me.columndia_credito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tie_entregaColumn As Global.System.Data.DataColumn
            Get
                Return Me.columntie_entrega
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property det_cotizacionColumn As Global.System.Data.DataColumn
            Get
                Return Me.columndet_cotizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property obs_tiempo_entregaColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnobs_tiempo_entrega
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_usuarioColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnide_usuario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_usuarioColumn As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_usuario
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_cotizacionRowChanging As view_alm_cotizacionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_cotizacionRowChanged As view_alm_cotizacionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_cotizacionRowDeleting As view_alm_cotizacionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_cotizacionRowDeleted As view_alm_cotizacionRowChangeEventHandler
        
    End Class
    
End Class
