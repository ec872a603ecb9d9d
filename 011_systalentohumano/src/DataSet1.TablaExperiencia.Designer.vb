Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_experiencia_laboralDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_experiencia_laboralRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property anno_experienciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanno_experiencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property mes_experienciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmes_experiencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pais
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_pais
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Cod_MunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCod_Mun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Nom_MunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_Mun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Cod_DepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCod_Dep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_depColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_dep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_cargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_cargo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_centro_costoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_centro_costo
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
        Public ReadOnly Property ide_paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_pais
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_tercero_experiencia_laboralRow
            Get
                Return CType(Me.Rows(index),view_tercero_experiencia_laboralRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_tercero_experiencia_laboralRow(ByVal row As view_tercero_experiencia_laboralRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_tercero_experiencia_laboralRow(ByVal ide_experiencia_laboral As Integer, ByVal nom_empresa As String, ByVal tipo_empresa As String, ByVal Ide_Mun As String, ByVal email_empresa As String, ByVal tel_empresa As String, ByVal dir_empresa As String, ByVal fec_ingreso As Date, ByVal fec_retiro As Date, ByVal cod_cargo As String, ByVal cod_centro_costo As String, ByVal esactual As String, ByVal anno_experiencia As Decimal, ByVal mes_experiencia As Decimal, ByVal cod_pais As String, ByVal nom_pais As String, ByVal Cod_Mun As String, ByVal Nom_Mun As String, ByVal Cod_Dep As String, ByVal nom_dep As String, ByVal nom_cargo As String, ByVal nom_centro_costo As String, ByVal cod_ter As String, ByVal ide_pais As Integer) As view_tercero_experiencia_laboralRow
            Dim rowview_tercero_experiencia_laboralRow As view_tercero_experiencia_laboralRow = CType(Me.NewRow,view_tercero_experiencia_laboralRow)
            Dim columnValuesArray() As Object = New Object() {ide_experiencia_laboral, nom_empresa, tipo_empresa, Ide_Mun, email_empresa, tel_empresa, dir_empresa, fec_ingreso, fec_retiro, cod_cargo, cod_centro_costo, esactual, anno_experiencia, mes_experiencia, cod_pais, nom_pais, Cod_Mun, Nom_Mun, Cod_Dep, nom_dep, nom_cargo, nom_centro_costo, cod_ter, ide_pais}
            rowview_tercero_experiencia_laboralRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_tercero_experiencia_laboralRow)
            Return rowview_tercero_experiencia_laboralRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_tercero_experiencia_laboralDataTable = CType(MyBase.Clone,view_tercero_experiencia_laboralDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_tercero_experiencia_laboralDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnide_experiencia_laboral = MyBase.Columns("ide_experiencia_laboral")
            Me.columnnom_empresa = MyBase.Columns("nom_empresa")
            Me.columntipo_empresa = MyBase.Columns("tipo_empresa")
            Me.columnIde_Mun = MyBase.Columns("Ide_Mun")
            Me.columnemail_empresa = MyBase.Columns("email_empresa")
            Me.columntel_empresa = MyBase.Columns("tel_empresa")
            Me.columndir_empresa = MyBase.Columns("dir_empresa")
            Me.columnfec_ingreso = MyBase.Columns("fec_ingreso")
            Me.columnfec_retiro = MyBase.Columns("fec_retiro")
            Me.columncod_cargo = MyBase.Columns("cod_cargo")
            Me.columncod_centro_costo = MyBase.Columns("cod_centro_costo")
            Me.columnesactual = MyBase.Columns("esactual")
            Me.columnanno_experiencia = MyBase.Columns("anno_experiencia")
            Me.columnmes_experiencia = MyBase.Columns("mes_experiencia")
            Me.columncod_pais = MyBase.Columns("cod_pais")
            Me.columnnom_pais = MyBase.Columns("nom_pais")
            Me.columnCod_Mun = MyBase.Columns("Cod_Mun")
            Me.columnNom_Mun = MyBase.Columns("Nom_Mun")
            Me.columnCod_Dep = MyBase.Columns("Cod_Dep")
            Me.columnnom_dep = MyBase.Columns("nom_dep")
            Me.columnnom_cargo = MyBase.Columns("nom_cargo")
            Me.columnnom_centro_costo = MyBase.Columns("nom_centro_costo")
            Me.columncod_ter = MyBase.Columns("cod_ter")
            Me.columnide_pais = MyBase.Columns("ide_pais")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnide_experiencia_laboral = New Global.System.Data.DataColumn("ide_experiencia_laboral", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_experiencia_laboral)
            Me.columnnom_empresa = New Global.System.Data.DataColumn("nom_empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_empresa)
            Me.columntipo_empresa = New Global.System.Data.DataColumn("tipo_empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo_empresa)
            Me.columnIde_Mun = New Global.System.Data.DataColumn("Ide_Mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIde_Mun)
            Me.columnemail_empresa = New Global.System.Data.DataColumn("email_empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_empresa)
            Me.columntel_empresa = New Global.System.Data.DataColumn("tel_empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel_empresa)
            Me.columndir_empresa = New Global.System.Data.DataColumn("dir_empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndir_empresa)
            Me.columnfec_ingreso = New Global.System.Data.DataColumn("fec_ingreso", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_ingreso)
            Me.columnfec_retiro = New Global.System.Data.DataColumn("fec_retiro", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_retiro)
            Me.columncod_cargo = New Global.System.Data.DataColumn("cod_cargo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_cargo)
            Me.columncod_centro_costo = New Global.System.Data.DataColumn("cod_centro_costo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_centro_costo)
            Me.columnesactual = New Global.System.Data.DataColumn("esactual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnesactual)
            Me.columnanno_experiencia = New Global.System.Data.DataColumn("anno_experiencia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanno_experiencia)
            Me.columnmes_experiencia = New Global.System.Data.DataColumn("mes_experiencia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes_experiencia)
            Me.columncod_pais = New Global.System.Data.DataColumn("cod_pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pais)
            Me.columnnom_pais = New Global.System.Data.DataColumn("nom_pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_pais)
            Me.columnCod_Mun = New Global.System.Data.DataColumn("Cod_Mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Mun)
            Me.columnNom_Mun = New Global.System.Data.DataColumn("Nom_Mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Mun)
            Me.columnCod_Dep = New Global.System.Data.DataColumn("Cod_Dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Dep)
            Me.columnnom_dep = New Global.System.Data.DataColumn("nom_dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep)
            Me.columnnom_cargo = New Global.System.Data.DataColumn("nom_cargo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_cargo)
            Me.columnnom_centro_costo = New Global.System.Data.DataColumn("nom_centro_costo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_centro_costo)
            Me.columncod_ter = New Global.System.Data.DataColumn("cod_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter)
            Me.columnide_pais = New Global.System.Data.DataColumn("ide_pais", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_pais)
            Me.columnide_experiencia_laboral.AllowDBNull = false
            Me.columnnom_empresa.AllowDBNull = false
            Me.columnnom_empresa.MaxLength = 100
            Me.columntipo_empresa.AllowDBNull = false
            Me.columntipo_empresa.MaxLength = 3
            Me.columnIde_Mun.AllowDBNull = false
            Me.columnIde_Mun.MaxLength = 5
            Me.columnemail_empresa.MaxLength = 100
            Me.columntel_empresa.MaxLength = 23
            Me.columndir_empresa.MaxLength = 100
            Me.columnfec_ingreso.AllowDBNull = false
            Me.columncod_cargo.AllowDBNull = false
            Me.columncod_cargo.MaxLength = 4
            Me.columncod_centro_costo.AllowDBNull = false
            Me.columncod_centro_costo.MaxLength = 10
            Me.columnesactual.AllowDBNull = false
            Me.columnesactual.MaxLength = 1
            Me.columnanno_experiencia.AllowDBNull = false
            Me.columnmes_experiencia.AllowDBNull = false
            Me.columncod_pais.AllowDBNull = false
            Me.columncod_pais.MaxLength = 20
            Me.columnnom_pais.AllowDBNull = false
            Me.columnnom_pais.MaxLength = 200
            Me.columnCod_Mun.AllowDBNull = false
            Me.columnCod_Mun.MaxLength = 3
            Me.columnNom_Mun.AllowDBNull = false
            Me.columnNom_Mun.MaxLength = 50
            Me.columnCod_Dep.AllowDBNull = false
            Me.columnCod_Dep.MaxLength = 2
            Me.columnnom_dep.AllowDBNull = false
            Me.columnnom_dep.MaxLength = 30
            Me.columnnom_cargo.AllowDBNull = false
            Me.columnnom_cargo.MaxLength = 255
            Me.columnnom_centro_costo.AllowDBNull = false
            Me.columnnom_centro_costo.MaxLength = 255
            Me.columncod_ter.AllowDBNull = false
            Me.columncod_ter.MaxLength = 5
            Me.columnide_pais.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_tercero_experiencia_laboralRow() As view_tercero_experiencia_laboralRow
            Return CType(Me.NewRow,view_tercero_experiencia_laboralRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_tercero_experiencia_laboralRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_tercero_experiencia_laboralRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent view_tercero_experiencia_laboralRowChanged(Me, New view_tercero_experiencia_laboralRowChangeEvent(CType(e.Row,view_tercero_experiencia_laboralRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent view_tercero_experiencia_laboralRowChanging(Me, New view_tercero_experiencia_laboralRowChangeEvent(CType(e.Row,view_tercero_experiencia_laboralRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent view_tercero_experiencia_laboralRowDeleted(Me, New view_tercero_experiencia_laboralRowChangeEvent(CType(e.Row,view_tercero_experiencia_laboralRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent view_tercero_experiencia_laboralRowDeleting(Me, New view_tercero_experiencia_laboralRowChangeEvent(CType(e.Row,view_tercero_experiencia_laboralRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_tercero_experiencia_laboralRow(ByVal row As view_tercero_experiencia_laboralRow)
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
            attribute2.FixedValue = "view_tercero_experiencia_laboralDataTable"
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
    Partial Public Class view_tercero_idiomaRow
        Inherits Global.System.Data.DataRow
        
        Private tableview_tercero_idioma As view_tercero_idiomaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableview_tercero_idioma = CType(Me.Table,view_tercero_idiomaDataTable)
        End Sub
        
    End Class
    
End Class
