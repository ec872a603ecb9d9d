Option Strict Off
Option Explicit On

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_idiomaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_hoja_vida_tercero() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_idioma.ide_hoja_vida_terceroColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.ide_hoja_vida_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.cod_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.cod_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_idioma_tercero() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_idioma.ide_idioma_terceroColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.ide_idioma_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_idioma() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_idioma.ide_idiomaColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.ide_idiomaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property habla() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.hablaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.hablaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property lee() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.leeColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.leeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property escribe() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.escribeColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.escribeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_idioma() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.cod_idiomaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.cod_idiomaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_idioma() As String
            Get
                Return CType(Me(Me.tableview_tercero_idioma.nom_idiomaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_idioma.nom_idiomaColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class thu_educacion_superior_terceroRow
        Inherits Global.System.Data.DataRow
        
        Private tablethu_educacion_superior_tercero As thu_educacion_superior_terceroDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablethu_educacion_superior_tercero = CType(Me.Table,thu_educacion_superior_terceroDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_educacion_superior() As Integer
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.ide_educacion_superiorColumn),Integer)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.ide_educacion_superiorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.cod_terColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.cod_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property modalidad_academica() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.modalidad_academicaColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.modalidad_academicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property semestre_aprobo() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.semestre_aproboColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.semestre_aproboColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property titulo_obtenido() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.titulo_obtenidoColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.titulo_obtenidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mes_termina() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.mes_terminaColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.mes_terminaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property anno_termina() As String
            Get
                Return CType(Me(Me.tablethu_educacion_superior_tercero.anno_terminaColumn),String)
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.anno_terminaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tarjeta_profesional() As String
            Get
                Try 
                    Return CType(Me(Me.tablethu_educacion_superior_tercero.tarjeta_profesionalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'tarjeta_profesional' de la tabla 'thu_educacion_superior_terc"& _ 
                            "ero' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablethu_educacion_superior_tercero.tarjeta_profesionalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istarjeta_profesionalNull() As Boolean
            Return Me.IsNull(Me.tablethu_educacion_superior_tercero.tarjeta_profesionalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settarjeta_profesionalNull()
            Me(Me.tablethu_educacion_superior_tercero.tarjeta_profesionalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class view_tercero_nominaRow
        Inherits Global.System.Data.DataRow
        
        Private tableview_tercero_nomina As view_tercero_nominaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableview_tercero_nomina = CType(Me.Table,view_tercero_nominaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.cod_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property estado_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.estado_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'estado_tercero' de la tabla 'view_tercero_nomina' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.estado_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.nit_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nit_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.nom_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pri_apellido() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.pri_apellidoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.pri_apellidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property seg_apellido() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.seg_apellidoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.seg_apellidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pri_nombre() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.pri_nombreColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.pri_nombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property otr_nombre() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.otr_nombreColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.otr_nombreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dir_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.dir_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.dir_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property email() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.emailColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.ide_munColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_munColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sex_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.sex_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'sex_tercero' de la tabla 'view_tercero_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.sex_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_nacimiento() As Date
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.fec_nacimientoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_nacimiento' de la tabla 'view_tercero_nomina' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.fec_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_hoja_vida_tercero() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_hoja_vida_terceroColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_hoja_vida_tercero' de la tabla 'view_tercero_nomina' es"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_hoja_vida_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_tipo_identificacion() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_tipo_identificacionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_tipo_identificacion' de la tabla 'view_tercero_nomina' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_tipo_identificacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property num_libreta_militar() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.num_libreta_militarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_libreta_militar' de la tabla 'view_tercero_nomina' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.num_libreta_militarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dim_libreta_militar() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.dim_libreta_militarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'dim_libreta_militar' de la tabla 'view_tercero_nomina' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.dim_libreta_militarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property clase_libreta_militar() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.clase_libreta_militarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'clase_libreta_militar' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.clase_libreta_militarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun_nacimiento() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_mun_nacimientoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_mun_nacimiento' de la tabla 'view_tercero_nomina' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_mun_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun_correspondencia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_mun_correspondenciaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_mun_correspondencia' de la tabla 'view_tercero_nomina' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_mun_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property educacion_basica() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.educacion_basicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'educacion_basica' de la tabla 'view_tercero_nomina' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.educacion_basicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property titulo_educacion_basica() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.titulo_educacion_basicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'titulo_educacion_basica' de la tabla 'view_tercero_nomina' e"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.titulo_educacion_basicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mes_grado_educacion_basica() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.mes_grado_educacion_basicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'mes_grado_educacion_basica' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.mes_grado_educacion_basicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property anno_grado_educacion_basica() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.anno_grado_educacion_basicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'anno_grado_educacion_basica' de la tabla 'view_tercero_nomin"& _ 
                            "a' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.anno_grado_educacion_basicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property grupo_sanguineo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.grupo_sanguineoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'grupo_sanguineo' de la tabla 'view_tercero_nomina' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.grupo_sanguineoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property num_rut() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.num_rutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_rut' de la tabla 'view_tercero_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.num_rutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property num_licencia_conduccion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.num_licencia_conduccionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_licencia_conduccion' de la tabla 'view_tercero_nomina' "& _ 
                            "es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.num_licencia_conduccionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property categoria() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.categoriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'categoria' de la tabla 'view_tercero_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.categoriaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
