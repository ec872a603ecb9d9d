Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_cotizacionRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.nom_clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_cliente' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property rep_legal() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.rep_legalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'rep_legal' de la tabla 'view_alm_cotizacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.rep_legalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dir_cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.dir_clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'dir_cliente' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.dir_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tel_cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.tel_clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'tel_cliente' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.tel_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.ide_munColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_mun' de la tabla 'view_alm_cotizacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.ide_munColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_mun() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.nom_munColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_mun' de la tabla 'view_alm_cotizacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_munColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter_vendedor() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_ter_vendedorColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_ter_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_vendedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.nit_vendedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nit_vendedor' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nit_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_vendedor() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.nom_vendedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_vendedor' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_dep() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.cod_depColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_dep' de la tabla 'view_alm_cotizacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_depColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.nom_depColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_dep' de la tabla 'view_alm_cotizacion' es DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_depColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_articulo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_articuloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property can_articulo() As Integer
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.can_articuloColumn),Integer)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.can_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property val_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.val_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.val_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property iva_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.iva_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.iva_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property des_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.des_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.des_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property descripcion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.descripcionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcion' de la tabla 'view_alm_cotizacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.descripcionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property est_cotizacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.est_cotizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'est_cotizacion' de la tabla 'view_alm_cotizacion' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.est_cotizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_articulo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_articuloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_presentacion() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_presentacionColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_presentacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property car_articulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.car_articuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'car_articulo' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.car_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property acc_articulo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.acc_articuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'acc_articulo' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.acc_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_unidad_medida() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_unidad_medidaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_unidad_medidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property existencias() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.existenciasColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'existencias' de la tabla 'view_alm_cotizacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.existenciasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property val_promedio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.val_promedioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'val_promedio' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.val_promedioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pre_articulo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.pre_articuloColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'pre_articulo' de la tabla 'view_alm_cotizacion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.pre_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_subgrupo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_subgrupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_subgrupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_modelo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_modeloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_modeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_referencia() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_referenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_referenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_marca() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_marcaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_marcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_linea() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_lineaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_lineaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property top_minimo() As Short
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.top_minimoColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'top_minimo' de la tabla 'view_alm_cotizacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.top_minimoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property top_maximo() As Short
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.top_maximoColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'top_maximo' de la tabla 'view_alm_cotizacion' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.top_maximoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ivaarticulo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_cotizacion.ivaarticuloColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ivaarticulo' de la tabla 'view_alm_cotizacion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.ivaarticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_presentacion() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_presentacionColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_presentacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_unidad_medida() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_unidad_medidaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_unidad_medidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_subgrupo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_subgrupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_subgrupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_grupo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.cod_grupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.cod_grupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_grupo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_grupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_grupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_modelo() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_modeloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_modeloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_referencia() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_referenciaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_referenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_marca() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_marcaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_marcaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_linea() As String
            Get
                Return CType(Me(Me.tableview_alm_cotizacion.nom_lineaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_cotizacion.nom_lineaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfor_pagoNull() As Boolean
            Return Me.IsNull(Me.tableview_alm_cotizacion.for_pagoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfor_pagoNull()
            Me(Me.tableview_alm_cotizacion.for_pagoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdet_cotizacionNull() As Boolean
            Return Me.IsNull(Me.tableview_alm_cotizacion.det_cotizacionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdet_cotizacionNull()
            Me(Me.tableview_alm_cotizacion.det_cotizacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isobs_tiempo_entregaNull() As Boolean
            Return Me.IsNull(Me.tableview_alm_cotizacion.obs_tiempo_entregaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setobs_tiempo_entregaNull()
            Me(Me.tableview_alm_cotizacion.obs_tiempo_entregaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_usuarioNull() As Boolean
            Return Me.IsNull(Me.tableview_alm_cotizacion.nom_usuarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_usuarioNull()
            Me(Me.tableview_alm_cotizacion.nom_usuarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_completoNull() As Boolean
            Return Me.IsNull(Me.tableview_alm_cotizacion.nom_completoColumn)
        End Function
        
    End Class
    
End Class
