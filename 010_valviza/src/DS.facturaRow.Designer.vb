Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_tercero_clienteRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setide_munNull()
            Me(Me.tableview_tercero_cliente.ide_munColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsciudadNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_cliente.ciudadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetciudadNull()
            Me(Me.tableview_tercero_cliente.ciudadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscod_munNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_cliente.cod_munColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcod_munNull()
            Me(Me.tableview_tercero_cliente.cod_munColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_munNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_cliente.nom_munColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_munNull()
            Me(Me.tableview_tercero_cliente.nom_munColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscod_depNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_cliente.cod_depColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcod_depNull()
            Me(Me.tableview_tercero_cliente.cod_depColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_depNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_cliente.nom_depColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_depNull()
            Me(Me.tableview_tercero_cliente.nom_depColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class view_alm_facturaRow
        Inherits Global.System.Data.DataRow
        
        Private tableview_alm_factura As view_alm_facturaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableview_alm_factura = CType(Me.Table,view_alm_facturaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property num_factura() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.num_facturaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.num_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_factura() As Date
            Get
                Return CType(Me(Me.tableview_alm_factura.fec_facturaColumn),Date)
            End Get
            Set
                Me(Me.tableview_alm_factura.fec_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_vencimiento() As Date
            Get
                Return CType(Me(Me.tableview_alm_factura.fec_vencimientoColumn),Date)
            End Get
            Set
                Me(Me.tableview_alm_factura.fec_vencimientoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property num_cotizacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.num_cotizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_cotizacion' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.num_cotizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property est_factura() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.est_facturaColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.est_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property obs_anulacion_factura() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.obs_anulacion_facturaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'obs_anulacion_factura' de la tabla 'view_alm_factura' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.obs_anulacion_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_anulacion_factura() As Date
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.fec_anulacion_facturaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_anulacion_factura' de la tabla 'view_alm_factura' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.fec_anulacion_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property for_pago() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.for_pagoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'for_pago' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.for_pagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dia_credito() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.dia_creditoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'dia_credito' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.dia_creditoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tie_entrega() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.tie_entregaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'tie_entrega' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.tie_entregaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property det_factura() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.det_facturaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'det_factura' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.det_facturaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property resolucion_facturacion() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.resolucion_facturacionColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.resolucion_facturacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_usuario() As Integer
            Get
                Return CType(Me(Me.tableview_alm_factura.ide_usuarioColumn),Integer)
            End Get
            Set
                Me(Me.tableview_alm_factura.ide_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_usuario_anulacion() As Integer
            Get
                Return CType(Me(Me.tableview_alm_factura.ide_usuario_anulacionColumn),Integer)
            End Get
            Set
                Me(Me.tableview_alm_factura.ide_usuario_anulacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_usuario() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.nom_usuarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_usuario' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_completo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.nom_completoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_completo' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_completoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter_cliente() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.cod_ter_clienteColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.cod_ter_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_cliente() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nit_clienteColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nit_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_cliente() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_clienteColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property rep_legal() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.rep_legalColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.rep_legalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ciudad() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.ciudadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ciudad' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.ciudadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dir_ter() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.dir_terColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.dir_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tel_ter() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.tel_terColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.tel_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property email() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.emailColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_mun() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.ide_munColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.ide_munColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Mun() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.Cod_MunColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.Cod_MunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Mun() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.Nom_MunColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.Nom_MunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Dep() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.Cod_DepColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.Cod_DepColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_depColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_depColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter_vendedor() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.cod_ter_vendedorColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.cod_ter_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_vendedor() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nit_vendedorColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nit_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_vendedor() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_vendedorColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_vendedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property can_articulo() As Integer
            Get
                Return CType(Me(Me.tableview_alm_factura.can_articuloColumn),Integer)
            End Get
            Set
                Me(Me.tableview_alm_factura.can_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property val_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_factura.val_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_factura.val_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property iva_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_factura.iva_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_factura.iva_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property des_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_factura.des_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_factura.des_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property descripcion() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_alm_factura.descripcionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'descripcion' de la tabla 'view_alm_factura' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_alm_factura.descripcionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_articulo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.cod_articuloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.cod_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_articulo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_articuloColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property existencias() As Integer
            Get
                Return CType(Me(Me.tableview_alm_factura.existenciasColumn),Integer)
            End Get
            Set
                Me(Me.tableview_alm_factura.existenciasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property costo_articulo() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_factura.costo_articuloColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_factura.costo_articuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Val_Promedio() As Decimal
            Get
                Return CType(Me(Me.tableview_alm_factura.Val_PromedioColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_alm_factura.Val_PromedioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Presentacion() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.Cod_PresentacionColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.Cod_PresentacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Presentacion() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.Nom_PresentacionColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.Nom_PresentacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_subgrupo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.cod_subgrupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.cod_subgrupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_subgrupo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_subgrupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_subgrupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_grupo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.cod_grupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.cod_grupoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_grupo() As String
            Get
                Return CType(Me(Me.tableview_alm_factura.nom_grupoColumn),String)
            End Get
            Set
                Me(Me.tableview_alm_factura.nom_grupoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
