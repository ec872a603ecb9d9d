Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_nominaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_registro_hv() As Date
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.fec_registro_hvColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_registro_hv' de la tabla 'view_tercero_nomina' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.fec_registro_hvColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_tipo_identificacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_tipo_identificacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_identificacion' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_tipo_identificacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_tipo_identificacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_tipo_identificacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_identificacion' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_tipo_identificacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_mun_nacimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_mun_nacimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_mun_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_mun_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_dep_nacimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_dep_nacimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_dep_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_dep_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep_nacimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_dep_nacimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_dep_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_dep_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_mun_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_mun_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_mun_correspondencia' de la tabla 'view_tercero_nomina'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_mun_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_mun_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_mun_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_mun_correspondencia' de la tabla 'view_tercero_nomina'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_mun_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_dep_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_dep_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_dep_correspondencia' de la tabla 'view_tercero_nomina'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_dep_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_dep_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_dep_correspondencia' de la tabla 'view_tercero_nomina'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_dep_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_mun_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.cod_mun_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_mun_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_mun_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.nom_mun_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_mun_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_dep_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.cod_dep_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_dep_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.nom_dep_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_dep_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_tipo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_tipoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo' de la tabla 'view_tercero_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_tipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property est_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.est_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'est_tercero' de la tabla 'view_tercero_nomina' es DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.est_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tel_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.tel_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.tel_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_ingreso() As Date
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.fec_ingresoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_ingreso' de la tabla 'view_tercero_nomina' es DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.fec_ingresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property imagen_tercero() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.imagen_terceroColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'imagen_tercero' de la tabla 'view_tercero_nomina' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.imagen_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_pais_nacimiento() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_pais_nacimientoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_pais_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_pais_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_pais_nacimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_pais_nacimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_pais_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_pais_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_pais_nacimiento() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_pais_nacimientoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_pais_nacimiento' de la tabla 'view_tercero_nomina' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_pais_nacimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_pais_correspondencia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_pais_correspondenciaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_pais_correspondencia' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_pais_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_pais_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_pais_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_pais_correspondencia' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_pais_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_pais_correspondencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_pais_correspondenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_pais_correspondencia' de la tabla 'view_tercero_nomina"& _ 
                            "' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_pais_correspondenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_pais_residencia() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_nomina.ide_pais_residenciaColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_pais_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_pais_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.cod_pais_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_pais_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_pais_residencia() As String
            Get
                Return CType(Me(Me.tableview_tercero_nomina.nom_pais_residenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_pais_residenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun_expedida() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_mun_expedidaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_mun_expedida' de la tabla 'view_tercero_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_mun_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_municipio_expedida() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_municipio_expedidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_municipio_expedida' de la tabla 'view_tercero_nomina'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_municipio_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_departamento_expedida() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_departamento_expedidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_departamento_expedida' de la tabla 'view_tercero_nomin"& _ 
                            "a' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_departamento_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_departamento_expedida() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_departamento_expedidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_departamento_expedida' de la tabla 'view_tercero_nomin"& _ 
                            "a' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_departamento_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_pais_expedida() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.ide_pais_expedidaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_pais_expedida' de la tabla 'view_tercero_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.ide_pais_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_pais_expedida() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.cod_pais_expedidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_pais_expedida' de la tabla 'view_tercero_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.cod_pais_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_pais_expedida() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_nomina.nom_pais_expedidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_pais_expedida' de la tabla 'view_tercero_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_nomina.nom_pais_expedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isestado_terceroNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_nomina.estado_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setestado_terceroNull()
            Me(Me.tableview_tercero_nomina.estado_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issex_terceroNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_nomina.sex_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsex_terceroNull()
            Me(Me.tableview_tercero_nomina.sex_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfec_nacimientoNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_nomina.fec_nacimientoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfec_nacimientoNull()
            Me(Me.tableview_tercero_nomina.fec_nacimientoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iside_hoja_vida_terceroNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_nomina.ide_hoja_vida_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setide_hoja_vida_terceroNull()
            Me(Me.tableview_tercero_nomina.ide_hoja_vida_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iside_tipo_identificacionNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_nomina.ide_tipo_identificacionColumn)
        End Function
        
    End Class
    
End Class
