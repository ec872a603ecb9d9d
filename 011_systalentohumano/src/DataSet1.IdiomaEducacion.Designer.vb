Option Strict Off
Option Explicit On

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_idiomaDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_idiomaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_tercero_idiomaRow( _
                    ByVal ide_hoja_vida_tercero As Integer,  _
                    ByVal cod_ter As String,  _
                    ByVal ide_idioma_tercero As Integer,  _
                    ByVal ide_idioma As Integer,  _
                    ByVal habla As String,  _
                    ByVal lee As String,  _
                    ByVal escribe As String,  _
                    ByVal cod_idioma As String,  _
                    ByVal nom_idioma As String) As view_tercero_idiomaRow
            Dim rowview_tercero_idiomaRow As view_tercero_idiomaRow = CType(Me.NewRow,view_tercero_idiomaRow)
            Dim columnValuesArray() As Object = New Object() {ide_hoja_vida_tercero, cod_ter, ide_idioma_tercero, ide_idioma, habla, lee, escribe, cod_idioma, nom_idioma}
            rowview_tercero_idiomaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_tercero_idiomaRow)
            Return rowview_tercero_idiomaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_tercero_idiomaDataTable = CType(MyBase.Clone,view_tercero_idiomaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_tercero_idiomaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnide_hoja_vida_tercero = MyBase.Columns("ide_hoja_vida_tercero")
            Me.columncod_ter = MyBase.Columns("cod_ter")
            Me.columnide_idioma_tercero = MyBase.Columns("ide_idioma_tercero")
            Me.columnide_idioma = MyBase.Columns("ide_idioma")
            Me.columnhabla = MyBase.Columns("habla")
            Me.columnlee = MyBase.Columns("lee")
            Me.columnescribe = MyBase.Columns("escribe")
            Me.columncod_idioma = MyBase.Columns("cod_idioma")
            Me.columnnom_idioma = MyBase.Columns("nom_idioma")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnide_hoja_vida_tercero = New Global.System.Data.DataColumn("ide_hoja_vida_tercero", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_hoja_vida_tercero)
            Me.columncod_ter = New Global.System.Data.DataColumn("cod_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter)
            Me.columnide_idioma_tercero = New Global.System.Data.DataColumn("ide_idioma_tercero", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_idioma_tercero)
            Me.columnide_idioma = New Global.System.Data.DataColumn("ide_idioma", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_idioma)
            Me.columnhabla = New Global.System.Data.DataColumn("habla", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhabla)
            Me.columnlee = New Global.System.Data.DataColumn("lee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlee)
            Me.columnescribe = New Global.System.Data.DataColumn("escribe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnescribe)
            Me.columncod_idioma = New Global.System.Data.DataColumn("cod_idioma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_idioma)
            Me.columnnom_idioma = New Global.System.Data.DataColumn("nom_idioma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_idioma)
            Me.columnide_hoja_vida_tercero.AllowDBNull = false
            Me.columncod_ter.AllowDBNull = false
            Me.columncod_ter.MaxLength = 5
            Me.columnide_idioma_tercero.AllowDBNull = false
            Me.columnide_idioma.AllowDBNull = false
            Me.columnhabla.AllowDBNull = false
            Me.columnhabla.MaxLength = 2
            Me.columnlee.AllowDBNull = false
            Me.columnlee.MaxLength = 2
            Me.columnescribe.AllowDBNull = false
            Me.columnescribe.MaxLength = 2
            Me.columncod_idioma.AllowDBNull = false
            Me.columncod_idioma.MaxLength = 20
            Me.columnnom_idioma.AllowDBNull = false
            Me.columnnom_idioma.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_tercero_idiomaRow() As view_tercero_idiomaRow
            Return CType(Me.NewRow,view_tercero_idiomaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_tercero_idiomaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_tercero_idiomaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.view_tercero_idiomaRowChangedEvent) Is Nothing) Then
                RaiseEvent view_tercero_idiomaRowChanged(Me, New view_tercero_idiomaRowChangeEvent(CType(e.Row,view_tercero_idiomaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.view_tercero_idiomaRowChangingEvent) Is Nothing) Then
                RaiseEvent view_tercero_idiomaRowChanging(Me, New view_tercero_idiomaRowChangeEvent(CType(e.Row,view_tercero_idiomaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.view_tercero_idiomaRowDeletedEvent) Is Nothing) Then
                RaiseEvent view_tercero_idiomaRowDeleted(Me, New view_tercero_idiomaRowChangeEvent(CType(e.Row,view_tercero_idiomaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.view_tercero_idiomaRowDeletingEvent) Is Nothing) Then
                RaiseEvent view_tercero_idiomaRowDeleting(Me, New view_tercero_idiomaRowChangeEvent(CType(e.Row,view_tercero_idiomaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_tercero_idiomaRow(ByVal row As view_tercero_idiomaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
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
            attribute2.FixedValue = "view_tercero_idiomaDataTable"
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
    Partial Public Class thu_educacion_superior_terceroDataTable
        Inherits Global.System.Data.TypedTableBase(Of thu_educacion_superior_terceroRow)
        
        Private columnide_educacion_superior As Global.System.Data.DataColumn
        
        Private columncod_ter As Global.System.Data.DataColumn
        
        Private columnmodalidad_academica As Global.System.Data.DataColumn
        
        Private columnsemestre_aprobo As Global.System.Data.DataColumn
        
        Private columntitulo_obtenido As Global.System.Data.DataColumn
        
        Private columnmes_termina As Global.System.Data.DataColumn
        
        Private columnanno_termina As Global.System.Data.DataColumn
        
        Private columntarjeta_profesional As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "thu_educacion_superior_tercero"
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
        Public ReadOnly Property ide_educacion_superiorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_educacion_superior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property modalidad_academicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodalidad_academica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property semestre_aproboColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsemestre_aprobo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property titulo_obtenidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntitulo_obtenido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property mes_terminaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes_termina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property anno_terminaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanno_termina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tarjeta_profesionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntarjeta_profesional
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As thu_educacion_superior_terceroRow
            Get
                Return CType(Me.Rows(index),thu_educacion_superior_terceroRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event thu_educacion_superior_terceroRowChanging As thu_educacion_superior_terceroRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event thu_educacion_superior_terceroRowChanged As thu_educacion_superior_terceroRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event thu_educacion_superior_terceroRowDeleting As thu_educacion_superior_terceroRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event thu_educacion_superior_terceroRowDeleted As thu_educacion_superior_terceroRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addthu_educacion_superior_terceroRow(ByVal row As thu_educacion_superior_terceroRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addthu_educacion_superior_terceroRow( _
                    ByVal ide_educacion_superior As Integer,  _
                    ByVal cod_ter As String,  _
                    ByVal modalidad_academica As String,  _
                    ByVal semestre_aprobo As String,  _
                    ByVal titulo_obtenido As String,  _
                    ByVal mes_termina As String,  _
                    ByVal anno_termina As String,  _
                    ByVal tarjeta_profesional As String) As thu_educacion_superior_terceroRow
            Dim rowthu_educacion_superior_terceroRow As thu_educacion_superior_terceroRow = CType(Me.NewRow,thu_educacion_superior_terceroRow)
            Dim columnValuesArray() As Object = New Object() {ide_educacion_superior, cod_ter, modalidad_academica, semestre_aprobo, titulo_obtenido, mes_termina, anno_termina, tarjeta_profesional}
            rowthu_educacion_superior_terceroRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowthu_educacion_superior_terceroRow)
            Return rowthu_educacion_superior_terceroRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByide_educacion_superior(ByVal ide_educacion_superior As Integer) As thu_educacion_superior_terceroRow
            Return CType(Me.Rows.Find(New Object() {ide_educacion_superior}),thu_educacion_superior_terceroRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As thu_educacion_superior_terceroDataTable = CType(MyBase.Clone,thu_educacion_superior_terceroDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New thu_educacion_superior_terceroDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnide_educacion_superior = MyBase.Columns("ide_educacion_superior")
            Me.columncod_ter = MyBase.Columns("cod_ter")
            Me.columnmodalidad_academica = MyBase.Columns("modalidad_academica")
            Me.columnsemestre_aprobo = MyBase.Columns("semestre_aprobo")
            Me.columntitulo_obtenido = MyBase.Columns("titulo_obtenido")
            Me.columnmes_termina = MyBase.Columns("mes_termina")
            Me.columnanno_termina = MyBase.Columns("anno_termina")
            Me.columntarjeta_profesional = MyBase.Columns("tarjeta_profesional")
        End Sub
        
    End Class
    
End Class
