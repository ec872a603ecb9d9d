Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_nominaDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_nominaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columncod_ter = New Global.System.Data.DataColumn("cod_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter)
            Me.columnestado_tercero = New Global.System.Data.DataColumn("estado_tercero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestado_tercero)
            Me.columnnit_ter = New Global.System.Data.DataColumn("nit_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_ter)
            Me.columnnom_ter = New Global.System.Data.DataColumn("nom_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_ter)
            Me.columnpri_apellido = New Global.System.Data.DataColumn("pri_apellido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpri_apellido)
            Me.columnseg_apellido = New Global.System.Data.DataColumn("seg_apellido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseg_apellido)
            Me.columnpri_nombre = New Global.System.Data.DataColumn("pri_nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpri_nombre)
            Me.columnotr_nombre = New Global.System.Data.DataColumn("otr_nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnotr_nombre)
            Me.columndir_ter = New Global.System.Data.DataColumn("dir_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndir_ter)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnide_mun = New Global.System.Data.DataColumn("ide_mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun)
            Me.columnsex_tercero = New Global.System.Data.DataColumn("sex_tercero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsex_tercero)
            Me.columnfec_nacimiento = New Global.System.Data.DataColumn("fec_nacimiento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_nacimiento)
            Me.columnide_hoja_vida_tercero = New Global.System.Data.DataColumn("ide_hoja_vida_tercero", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_hoja_vida_tercero)
            Me.columnide_tipo_identificacion = New Global.System.Data.DataColumn("ide_tipo_identificacion", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_tipo_identificacion)
            Me.columnnum_libreta_militar = New Global.System.Data.DataColumn("num_libreta_militar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_libreta_militar)
            Me.columndim_libreta_militar = New Global.System.Data.DataColumn("dim_libreta_militar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndim_libreta_militar)
            Me.columnclase_libreta_militar = New Global.System.Data.DataColumn("clase_libreta_militar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclase_libreta_militar)
            Me.columnide_mun_nacimiento = New Global.System.Data.DataColumn("ide_mun_nacimiento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun_nacimiento)
            Me.columnide_mun_correspondencia = New Global.System.Data.DataColumn("ide_mun_correspondencia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun_correspondencia)
            Me.columneducacion_basica = New Global.System.Data.DataColumn("educacion_basica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneducacion_basica)
            Me.columntitulo_educacion_basica = New Global.System.Data.DataColumn("titulo_educacion_basica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntitulo_educacion_basica)
            Me.columnmes_grado_educacion_basica = New Global.System.Data.DataColumn("mes_grado_educacion_basica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmes_grado_educacion_basica)
            Me.columnanno_grado_educacion_basica = New Global.System.Data.DataColumn("anno_grado_educacion_basica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanno_grado_educacion_basica)
            Me.columngrupo_sanguineo = New Global.System.Data.DataColumn("grupo_sanguineo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrupo_sanguineo)
            Me.columnnum_rut = New Global.System.Data.DataColumn("num_rut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_rut)
            Me.columnnum_licencia_conduccion = New Global.System.Data.DataColumn("num_licencia_conduccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_licencia_conduccion)
            Me.columncategoria = New Global.System.Data.DataColumn("categoria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategoria)
            Me.columnfec_registro_hv = New Global.System.Data.DataColumn("fec_registro_hv", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_registro_hv)
            Me.columncod_tipo_identificacion = New Global.System.Data.DataColumn("cod_tipo_identificacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_tipo_identificacion)
            Me.columnnom_tipo_identificacion = New Global.System.Data.DataColumn("nom_tipo_identificacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_tipo_identificacion)
            Me.columnnom_mun_nacimiento = New Global.System.Data.DataColumn("nom_mun_nacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_mun_nacimiento)
            Me.columncod_dep_nacimiento = New Global.System.Data.DataColumn("cod_dep_nacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dep_nacimiento)
            Me.columnnom_dep_nacimiento = New Global.System.Data.DataColumn("nom_dep_nacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep_nacimiento)
            Me.columncod_mun_correspondencia = New Global.System.Data.DataColumn("cod_mun_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_mun_correspondencia)
            Me.columnnom_mun_correspondencia = New Global.System.Data.DataColumn("nom_mun_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_mun_correspondencia)
            Me.columncod_dep_correspondencia = New Global.System.Data.DataColumn("cod_dep_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dep_correspondencia)
            Me.columnnom_dep_correspondencia = New Global.System.Data.DataColumn("nom_dep_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep_correspondencia)
            Me.columncod_mun_residencia = New Global.System.Data.DataColumn("cod_mun_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_mun_residencia)
            Me.columnnom_mun_residencia = New Global.System.Data.DataColumn("nom_mun_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_mun_residencia)
            Me.columncod_dep_residencia = New Global.System.Data.DataColumn("cod_dep_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dep_residencia)
            Me.columnnom_dep_residencia = New Global.System.Data.DataColumn("nom_dep_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep_residencia)
            Me.columncod_tipo = New Global.System.Data.DataColumn("cod_tipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_tipo)
            Me.columnest_tercero = New Global.System.Data.DataColumn("est_tercero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnest_tercero)
            Me.columntel_ter = New Global.System.Data.DataColumn("tel_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel_ter)
            Me.columnfec_ingreso = New Global.System.Data.DataColumn("fec_ingreso", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_ingreso)
            Me.columnimagen_tercero = New Global.System.Data.DataColumn("imagen_tercero", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimagen_tercero)
            Me.columnide_pais_nacimiento = New Global.System.Data.DataColumn("ide_pais_nacimiento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_pais_nacimiento)
            Me.columncod_pais_nacimiento = New Global.System.Data.DataColumn("cod_pais_nacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pais_nacimiento)
            Me.columnnom_pais_nacimiento = New Global.System.Data.DataColumn("nom_pais_nacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_pais_nacimiento)
            Me.columnide_pais_correspondencia = New Global.System.Data.DataColumn("ide_pais_correspondencia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_pais_correspondencia)
            Me.columncod_pais_correspondencia = New Global.System.Data.DataColumn("cod_pais_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pais_correspondencia)
            Me.columnnom_pais_correspondencia = New Global.System.Data.DataColumn("nom_pais_correspondencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_pais_correspondencia)
            Me.columnide_pais_residencia = New Global.System.Data.DataColumn("ide_pais_residencia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_pais_residencia)
            Me.columncod_pais_residencia = New Global.System.Data.DataColumn("cod_pais_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pais_residencia)
            Me.columnnom_pais_residencia = New Global.System.Data.DataColumn("nom_pais_residencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_pais_residencia)
            Me.columnide_mun_expedida = New Global.System.Data.DataColumn("ide_mun_expedida", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun_expedida)
            Me.columnnom_municipio_expedida = New Global.System.Data.DataColumn("nom_municipio_expedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_municipio_expedida)
            Me.columncod_departamento_expedida = New Global.System.Data.DataColumn("cod_departamento_expedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_departamento_expedida)
            Me.columnnom_departamento_expedida = New Global.System.Data.DataColumn("nom_departamento_expedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_departamento_expedida)
            Me.columnide_pais_expedida = New Global.System.Data.DataColumn("ide_pais_expedida", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_pais_expedida)
            Me.columncod_pais_expedida = New Global.System.Data.DataColumn("cod_pais_expedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pais_expedida)
            Me.columnnom_pais_expedida = New Global.System.Data.DataColumn("nom_pais_expedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_pais_expedida)
            Me.columncod_ter.AllowDBNull = false
            Me.columncod_ter.MaxLength = 5
            Me.columnestado_tercero.ReadOnly = true
            Me.columnestado_tercero.MaxLength = 10
            Me.columnnit_ter.AllowDBNull = false
            Me.columnnit_ter.MaxLength = 15
            Me.columnnom_ter.AllowDBNull = false
            Me.columnnom_ter.MaxLength = 60
            Me.columnpri_apellido.AllowDBNull = false
            Me.columnpri_apellido.MaxLength = 15
            Me.columnseg_apellido.AllowDBNull = false
            Me.columnseg_apellido.MaxLength = 15
            Me.columnpri_nombre.AllowDBNull = false
            Me.columnpri_nombre.MaxLength = 15
            Me.columnotr_nombre.AllowDBNull = false
            Me.columnotr_nombre.MaxLength = 15
            Me.columndir_ter.AllowDBNull = false
            Me.columndir_ter.MaxLength = 60
            Me.columnemail.AllowDBNull = false
            Me.columnemail.MaxLength = 50
            Me.columnide_mun.AllowDBNull = false
            Me.columnide_mun.MaxLength = 5
            Me.columnsex_tercero.MaxLength = 1
            Me.columnnum_libreta_militar.MaxLength = 15
            Me.columndim_libreta_militar.MaxLength = 4
            Me.columnclase_libreta_militar.MaxLength = 1
            Me.columneducacion_basica.MaxLength = 2
            Me.columntitulo_educacion_basica.MaxLength = 100
            Me.columnmes_grado_educacion_basica.MaxLength = 2
            Me.columnanno_grado_educacion_basica.MaxLength = 4
            Me.columngrupo_sanguineo.MaxLength = 12
            Me.columnnum_rut.MaxLength = 20
            Me.columnnum_licencia_conduccion.MaxLength = 20
            Me.columncategoria.MaxLength = 2
            Me.columncod_tipo_identificacion.MaxLength = 3
            Me.columnnom_tipo_identificacion.MaxLength = 100
            Me.columnnom_mun_nacimiento.MaxLength = 50
            Me.columncod_dep_nacimiento.MaxLength = 2
            Me.columnnom_dep_nacimiento.MaxLength = 30
            Me.columncod_mun_correspondencia.MaxLength = 3
            Me.columnnom_mun_correspondencia.MaxLength = 50
            Me.columncod_dep_correspondencia.MaxLength = 2
            Me.columnnom_dep_correspondencia.MaxLength = 30
            Me.columncod_mun_residencia.AllowDBNull = false
            Me.columncod_mun_residencia.MaxLength = 3
            Me.columnnom_mun_residencia.AllowDBNull = false
            Me.columnnom_mun_residencia.MaxLength = 50
            Me.columncod_dep_residencia.AllowDBNull = false
            Me.columncod_dep_residencia.MaxLength = 2
            Me.columnnom_dep_residencia.AllowDBNull = false
            Me.columnnom_dep_residencia.MaxLength = 30
            Me.columncod_tipo.MaxLength = 1
            Me.columnest_tercero.MaxLength = 1
            Me.columntel_ter.AllowDBNull = false
            Me.columntel_ter.MaxLength = 40
            Me.columncod_pais_nacimiento.MaxLength = 20
            Me.columnnom_pais_nacimiento.MaxLength = 200
            Me.columncod_pais_correspondencia.MaxLength = 20
            Me.columnnom_pais_correspondencia.MaxLength = 200
            Me.columnide_pais_residencia.AllowDBNull = false
            Me.columncod_pais_residencia.AllowDBNull = false
            Me.columncod_pais_residencia.MaxLength = 20
            Me.columnnom_pais_residencia.AllowDBNull = false
            Me.columnnom_pais_residencia.MaxLength = 200
            Me.columnnom_municipio_expedida.MaxLength = 50
            Me.columncod_departamento_expedida.MaxLength = 2
            Me.columnnom_departamento_expedida.MaxLength = 30
            Me.columncod_pais_expedida.MaxLength = 20
            Me.columnnom_pais_expedida.MaxLength = 200
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newview_tercero_nominaRow() As view_tercero_nominaRow
            Return CType(Me.NewRow,view_tercero_nominaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_tercero_nominaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_tercero_nominaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent view_tercero_nominaRowChanged(Me, New view_tercero_nominaRowChangeEvent(CType(e.Row,view_tercero_nominaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent view_tercero_nominaRowChanging(Me, New view_tercero_nominaRowChangeEvent(CType(e.Row,view_tercero_nominaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent view_tercero_nominaRowDeleted(Me, New view_tercero_nominaRowChangeEvent(CType(e.Row,view_tercero_nominaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent view_tercero_nominaRowDeleting(Me, New view_tercero_nominaRowChangeEvent(CType(e.Row,view_tercero_nominaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeview_tercero_nominaRow(ByVal row As view_tercero_nominaRow)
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
            attribute2.FixedValue = "view_tercero_nominaDataTable"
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
    Partial Public Class view_tercero_experiencia_laboralDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_experiencia_laboralRow)
        
        Private columnide_experiencia_laboral As Global.System.Data.DataColumn
        
        Private columnnom_empresa As Global.System.Data.DataColumn
        
        Private columntipo_empresa As Global.System.Data.DataColumn
        
        Private columnIde_Mun As Global.System.Data.DataColumn
        
        Private columnemail_empresa As Global.System.Data.DataColumn
        
        Private columntel_empresa As Global.System.Data.DataColumn
        
        Private columndir_empresa As Global.System.Data.DataColumn
        
        Private columnfec_ingreso As Global.System.Data.DataColumn
        
        Private columnfec_retiro As Global.System.Data.DataColumn
        
        Private columncod_cargo As Global.System.Data.DataColumn
        
        Private columncod_centro_costo As Global.System.Data.DataColumn
        
        Private columnesactual As Global.System.Data.DataColumn
        
        Private columnanno_experiencia As Global.System.Data.DataColumn
        
        Private columnmes_experiencia As Global.System.Data.DataColumn
        
        Private columncod_pais As Global.System.Data.DataColumn
        
        Private columnnom_pais As Global.System.Data.DataColumn
        
        Private columnCod_Mun As Global.System.Data.DataColumn
        
        Private columnNom_Mun As Global.System.Data.DataColumn
        
        Private columnCod_Dep As Global.System.Data.DataColumn
        
        Private columnnom_dep As Global.System.Data.DataColumn
        
        Private columnnom_cargo As Global.System.Data.DataColumn
        
        Private columnnom_centro_costo As Global.System.Data.DataColumn
        
        Private columncod_ter As Global.System.Data.DataColumn
        
        Private columnide_pais As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_tercero_experiencia_laboral"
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
        Public ReadOnly Property ide_experiencia_laboralColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_experiencia_laboral
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_empresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tipo_empresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipo_empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Ide_MunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIde_Mun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property email_empresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tel_empresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel_empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property dir_empresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndir_empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fec_ingresoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfec_ingreso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fec_retiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfec_retiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_cargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_cargo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_centro_costoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_centro_costo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property esactualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnesactual
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_tercero_experiencia_laboralRowChanging As view_tercero_experiencia_laboralRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_tercero_experiencia_laboralRowChanged As view_tercero_experiencia_laboralRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_tercero_experiencia_laboralRowDeleting As view_tercero_experiencia_laboralRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_tercero_experiencia_laboralRowDeleted As view_tercero_experiencia_laboralRowChangeEventHandler
        
    End Class
    
End Class
