Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_nom_nomina_detalle_aporte_patronalRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_tercero_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nit_tercero_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nit_tercero_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_tercero_personal() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_tercero_personalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tercero_personal' de la tabla 'view_nom_nomina_detalle_ap"& _ 
                            "orte_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_tercero_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_cargo_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_cargo_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_cargo_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_cargo_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_cargo_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_cargo_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_centro_utilidad_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_centro_utilidad_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.cod_centro_utilidad_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_centro_utilidad_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_centro_utilidad_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_centro_utilidad_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property salario_basico() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.salario_basicoColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.salario_basicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_usuario() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_usuarioColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_usuario() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_usuarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_usuario' de la tabla 'view_nom_nomina_detalle_aporte_patr"& _ 
                            "onal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_completo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_completoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_completo' de la tabla 'view_nom_nomina_detalle_aporte_pa"& _ 
                            "tronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_completoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_dia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_diaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_dia' de la tabla 'view_nom_nomina_detalle_aporte_patro"& _ 
                            "nal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_diaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_hora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_horaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_hora' de la tabla 'view_nom_nomina_detalle_aporte_patr"& _ 
                            "onal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_horaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje_mes() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_mesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje_mes' de la tabla 'view_nom_nomina_detalle_"& _ 
                            "aporte_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_mesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje_hora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_horaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje_hora' de la tabla 'view_nom_nomina_detalle"& _ 
                            "_aporte_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_horaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentajeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje' de la tabla 'view_nom_nomina_detalle_apor"& _ 
                            "te_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentajeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_fijo_concepto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijo_conceptoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_fijo_concepto' de la tabla 'view_nom_nomina_detalle_ap"& _ 
                            "orte_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijo_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property subtotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.subtotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'subtotal' de la tabla 'view_nom_nomina_detalle_aporte_patro"& _ 
                            "nal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.subtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_frecuencia_pago() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_frecuencia_pagoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.ide_frecuencia_pagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property total_salario_basico() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina_detalle_aporte_patronal.total_salario_basicoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'total_salario_basico' de la tabla 'view_nom_nomina_detalle_a"& _ 
                            "porte_patronal' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina_detalle_aporte_patronal.total_salario_basicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_tercero_personalNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_tercero_personalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_tercero_personalNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_tercero_personalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_usuarioNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_usuarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_usuarioNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_usuarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_completoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_completoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_completoNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.nom_completoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_diaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_diaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_diaNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_diaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_horaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_horaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_horaNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_horaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentaje_mesNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentaje_mesNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentaje_horaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_horaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentaje_horaNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentaje_horaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentajeNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentajeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentajeNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_porcentajeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_fijo_conceptoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijo_conceptoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_fijo_conceptoNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.valor_fijo_conceptoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IssubtotalNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.subtotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetsubtotalNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.subtotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istotal_salario_basicoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina_detalle_aporte_patronal.total_salario_basicoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settotal_salario_basicoNull()
            Me(Me.tableview_nom_nomina_detalle_aporte_patronal.total_salario_basicoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class nom_frecuencia_pagoRow
        Inherits Global.System.Data.DataRow
        
        Private tablenom_frecuencia_pago As nom_frecuencia_pagoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablenom_frecuencia_pago = CType(Me.Table,nom_frecuencia_pagoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_frecuencia_pago() As String
            Get
                Try 
                    Return CType(Me(Me.tablenom_frecuencia_pago.ide_frecuencia_pagoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ide_frecuencia_pago' de la tabla 'nom_frecuencia_pago' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablenom_frecuencia_pago.ide_frecuencia_pagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_desde() As Global.System.DateTimeOffset
            Get
                Try 
                    Return CType(Me(Me.tablenom_frecuencia_pago.frecuencia_desdeColumn),Global.System.DateTimeOffset)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'frecuencia_desde' de la tabla 'nom_frecuencia_pago' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablenom_frecuencia_pago.frecuencia_desdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_hasta() As Date
            Get
                Try 
                    Return CType(Me(Me.tablenom_frecuencia_pago.frecuencia_hastaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'frecuencia_hasta' de la tabla 'nom_frecuencia_pago' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablenom_frecuencia_pago.frecuencia_hastaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property numero_dias() As String
            Get
                Try 
                    Return CType(Me(Me.tablenom_frecuencia_pago.numero_diasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'numero_dias' de la tabla 'nom_frecuencia_pago' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablenom_frecuencia_pago.numero_diasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iside_frecuencia_pagoNull() As Boolean
            Return Me.IsNull(Me.tablenom_frecuencia_pago.ide_frecuencia_pagoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setide_frecuencia_pagoNull()
            Me(Me.tablenom_frecuencia_pago.ide_frecuencia_pagoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfrecuencia_desdeNull() As Boolean
            Return Me.IsNull(Me.tablenom_frecuencia_pago.frecuencia_desdeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfrecuencia_desdeNull()
            Me(Me.tablenom_frecuencia_pago.frecuencia_desdeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfrecuencia_hastaNull() As Boolean
            Return Me.IsNull(Me.tablenom_frecuencia_pago.frecuencia_hastaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfrecuencia_hastaNull()
            Me(Me.tablenom_frecuencia_pago.frecuencia_hastaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnumero_diasNull() As Boolean
            Return Me.IsNull(Me.tablenom_frecuencia_pago.numero_diasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnumero_diasNull()
            Me(Me.tablenom_frecuencia_pago.numero_diasColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class view_nom_nominaRow
        Inherits Global.System.Data.DataRow
        
        Private tableview_nom_nomina As view_nom_nominaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableview_nom_nomina = CType(Me.Table,view_nom_nominaDataTable)
        End Sub
        
    End Class
    
End Class
