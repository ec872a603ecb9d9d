Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_nominaDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_tercero_nominaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_pais_nacimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_pais_nacimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_pais_nacimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pais_nacimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_pais_nacimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_pais_nacimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_pais_correspondenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_pais_correspondencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_pais_correspondenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pais_correspondencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_pais_correspondenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_pais_correspondencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_pais_residenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_pais_residencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_pais_residenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pais_residencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_pais_residenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_pais_residencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_mun_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_mun_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_municipio_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_municipio_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_departamento_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_departamento_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_departamento_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_departamento_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_pais_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_pais_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_pais_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pais_expedida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_pais_expedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_pais_expedida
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_tercero_nominaRow
            Get
                Return CType(Me.Rows(index),view_tercero_nominaRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_tercero_nominaRow(ByVal row As view_tercero_nominaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_tercero_nominaRow( _
                    ByVal cod_ter As String,  _
                    ByVal estado_tercero As String,  _
                    ByVal nit_ter As String,  _
                    ByVal nom_ter As String,  _
                    ByVal pri_apellido As String,  _
                    ByVal seg_apellido As String,  _
                    ByVal pri_nombre As String,  _
                    ByVal otr_nombre As String,  _
                    ByVal dir_ter As String,  _
                    ByVal email As String,  _
                    ByVal ide_mun As String,  _
                    ByVal sex_tercero As String,  _
                    ByVal fec_nacimiento As Date,  _
                    ByVal ide_hoja_vida_tercero As Integer,  _
                    ByVal ide_tipo_identificacion As Integer,  _
                    ByVal num_libreta_militar As String,  _
                    ByVal dim_libreta_militar As String,  _
                    ByVal clase_libreta_militar As String,  _
                    ByVal ide_mun_nacimiento As Integer,  _
                    ByVal ide_mun_correspondencia As Integer,  _
                    ByVal educacion_basica As String,  _
                    ByVal titulo_educacion_basica As String,  _
                    ByVal mes_grado_educacion_basica As String,  _
                    ByVal anno_grado_educacion_basica As String,  _
                    ByVal grupo_sanguineo As String,  _
                    ByVal num_rut As String,  _
                    ByVal num_licencia_conduccion As String,  _
                    ByVal categoria As String,  _
                    ByVal fec_registro_hv As Date,  _
                    ByVal cod_tipo_identificacion As String,  _
                    ByVal nom_tipo_identificacion As String,  _
                    ByVal nom_mun_nacimiento As String,  _
                    ByVal cod_dep_nacimiento As String,  _
                    ByVal nom_dep_nacimiento As String,  _
                    ByVal cod_mun_correspondencia As String,  _
                    ByVal nom_mun_correspondencia As String,  _
                    ByVal cod_dep_correspondencia As String,  _
                    ByVal nom_dep_correspondencia As String,  _
                    ByVal cod_mun_residencia As String,  _
                    ByVal nom_mun_residencia As String,  _
                    ByVal cod_dep_residencia As String,  _
                    ByVal nom_dep_residencia As String,  _
                    ByVal cod_tipo As String,  _
                    ByVal est_tercero As String,  _
                    ByVal tel_ter As String,  _
                    ByVal fec_ingreso As Date,  _
                    ByVal imagen_tercero() As Byte,  _
                    ByVal ide_pais_nacimiento As Integer,  _
                    ByVal cod_pais_nacimiento As String,  _
                    ByVal nom_pais_nacimiento As String,  _
                    ByVal ide_pais_correspondencia As Integer,  _
                    ByVal cod_pais_correspondencia As String,  _
                    ByVal nom_pais_correspondencia As String,  _
                    ByVal ide_pais_residencia As Integer,  _
                    ByVal cod_pais_residencia As String,  _
                    ByVal nom_pais_residencia As String,  _
                    ByVal ide_mun_expedida As Integer,  _
                    ByVal nom_municipio_expedida As String,  _
                    ByVal cod_departamento_expedida As String,  _
                    ByVal nom_departamento_expedida As String,  _
                    ByVal ide_pais_expedida As Integer,  _
                    ByVal cod_pais_expedida As String,  _
                    ByVal nom_pais_expedida As String) As view_tercero_nominaRow
            Dim rowview_tercero_nominaRow As view_tercero_nominaRow = CType(Me.NewRow,view_tercero_nominaRow)
            Dim columnValuesArray() As Object = New Object() {cod_ter, estado_tercero, nit_ter, nom_ter, pri_apellido, seg_apellido, pri_nombre, otr_nombre, dir_ter, email, ide_mun, sex_tercero, fec_nacimiento, ide_hoja_vida_tercero, ide_tipo_identificacion, num_libreta_militar, dim_libreta_militar, clase_libreta_militar, ide_mun_nacimiento, ide_mun_correspondencia, educacion_basica, titulo_educacion_basica, mes_grado_educacion_basica, anno_grado_educacion_basica, grupo_sanguineo, num_rut, num_licencia_conduccion, categoria, fec_registro_hv, cod_tipo_identificacion, nom_tipo_identificacion, nom_mun_nacimiento, cod_dep_nacimiento, nom_dep_nacimiento, cod_mun_correspondencia, nom_mun_correspondencia, cod_dep_correspondencia, nom_dep_correspondencia, cod_mun_residencia, nom_mun_residencia, cod_dep_residencia, nom_dep_residencia, cod_tipo, est_tercero, tel_ter, fec_ingreso, imagen_tercero, ide_pais_nacimiento, cod_pais_nacimiento, nom_pais_nacimiento, ide_pais_correspondencia, cod_pais_correspondencia, nom_pais_correspondencia, ide_pais_residencia, cod_pais_residencia, nom_pais_residencia, ide_mun_expedida, nom_municipio_expedida, cod_departamento_expedida, nom_departamento_expedida, ide_pais_expedida, cod_pais_expedida, nom_pais_expedida}
            rowview_tercero_nominaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_tercero_nominaRow)
            Return rowview_tercero_nominaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_tercero_nominaDataTable = CType(MyBase.Clone,view_tercero_nominaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_tercero_nominaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columncod_ter = MyBase.Columns("cod_ter")
            Me.columnestado_tercero = MyBase.Columns("estado_tercero")
            Me.columnnit_ter = MyBase.Columns("nit_ter")
            Me.columnnom_ter = MyBase.Columns("nom_ter")
            Me.columnpri_apellido = MyBase.Columns("pri_apellido")
            Me.columnseg_apellido = MyBase.Columns("seg_apellido")
            Me.columnpri_nombre = MyBase.Columns("pri_nombre")
            Me.columnotr_nombre = MyBase.Columns("otr_nombre")
            Me.columndir_ter = MyBase.Columns("dir_ter")
            Me.columnemail = MyBase.Columns("email")
            Me.columnide_mun = MyBase.Columns("ide_mun")
            Me.columnsex_tercero = MyBase.Columns("sex_tercero")
            Me.columnfec_nacimiento = MyBase.Columns("fec_nacimiento")
            Me.columnide_hoja_vida_tercero = MyBase.Columns("ide_hoja_vida_tercero")
            Me.columnide_tipo_identificacion = MyBase.Columns("ide_tipo_identificacion")
            Me.columnnum_libreta_militar = MyBase.Columns("num_libreta_militar")
            Me.columndim_libreta_militar = MyBase.Columns("dim_libreta_militar")
            Me.columnclase_libreta_militar = MyBase.Columns("clase_libreta_militar")
            Me.columnide_mun_nacimiento = MyBase.Columns("ide_mun_nacimiento")
            Me.columnide_mun_correspondencia = MyBase.Columns("ide_mun_correspondencia")
            Me.columneducacion_basica = MyBase.Columns("educacion_basica")
            Me.columntitulo_educacion_basica = MyBase.Columns("titulo_educacion_basica")
            Me.columnmes_grado_educacion_basica = MyBase.Columns("mes_grado_educacion_basica")
            Me.columnanno_grado_educacion_basica = MyBase.Columns("anno_grado_educacion_basica")
            Me.columngrupo_sanguineo = MyBase.Columns("grupo_sanguineo")
            Me.columnnum_rut = MyBase.Columns("num_rut")
            Me.columnnum_licencia_conduccion = MyBase.Columns("num_licencia_conduccion")
            Me.columncategoria = MyBase.Columns("categoria")
            Me.columnfec_registro_hv = MyBase.Columns("fec_registro_hv")
            Me.columncod_tipo_identificacion = MyBase.Columns("cod_tipo_identificacion")
            Me.columnnom_tipo_identificacion = MyBase.Columns("nom_tipo_identificacion")
            Me.columnnom_mun_nacimiento = MyBase.Columns("nom_mun_nacimiento")
            Me.columncod_dep_nacimiento = MyBase.Columns("cod_dep_nacimiento")
            Me.columnnom_dep_nacimiento = MyBase.Columns("nom_dep_nacimiento")
            Me.columncod_mun_correspondencia = MyBase.Columns("cod_mun_correspondencia")
            Me.columnnom_mun_correspondencia = MyBase.Columns("nom_mun_correspondencia")
            Me.columncod_dep_correspondencia = MyBase.Columns("cod_dep_correspondencia")
            Me.columnnom_dep_correspondencia = MyBase.Columns("nom_dep_correspondencia")
            Me.columncod_mun_residencia = MyBase.Columns("cod_mun_residencia")
            Me.columnnom_mun_residencia = MyBase.Columns("nom_mun_residencia")
            Me.columncod_dep_residencia = MyBase.Columns("cod_dep_residencia")
            Me.columnnom_dep_residencia = MyBase.Columns("nom_dep_residencia")
            Me.columncod_tipo = MyBase.Columns("cod_tipo")
            Me.columnest_tercero = MyBase.Columns("est_tercero")
            Me.columntel_ter = MyBase.Columns("tel_ter")
            Me.columnfec_ingreso = MyBase.Columns("fec_ingreso")
            Me.columnimagen_tercero = MyBase.Columns("imagen_tercero")
            Me.columnide_pais_nacimiento = MyBase.Columns("ide_pais_nacimiento")
            Me.columncod_pais_nacimiento = MyBase.Columns("cod_pais_nacimiento")
            Me.columnnom_pais_nacimiento = MyBase.Columns("nom_pais_nacimiento")
            Me.columnide_pais_correspondencia = MyBase.Columns("ide_pais_correspondencia")
            Me.columncod_pais_correspondencia = MyBase.Columns("cod_pais_correspondencia")
            Me.columnnom_pais_correspondencia = MyBase.Columns("nom_pais_correspondencia")
            Me.columnide_pais_residencia = MyBase.Columns("ide_pais_residencia")
            Me.columncod_pais_residencia = MyBase.Columns("cod_pais_residencia")
            Me.columnnom_pais_residencia = MyBase.Columns("nom_pais_residencia")
            Me.columnide_mun_expedida = MyBase.Columns("ide_mun_expedida")
            Me.columnnom_municipio_expedida = MyBase.Columns("nom_municipio_expedida")
            Me.columncod_departamento_expedida = MyBase.Columns("cod_departamento_expedida")
            Me.columnnom_departamento_expedida = MyBase.Columns("nom_departamento_expedida")
            Me.columnide_pais_expedida = MyBase.Columns("ide_pais_expedida")
            Me.columncod_pais_expedida = MyBase.Columns("cod_pais_expedida")
            Me.columnnom_pais_expedida = MyBase.Columns("nom_pais_expedida")
        End Sub
        
    End Class
    
End Class
