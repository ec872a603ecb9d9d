Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_nom_nominaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_nomina() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_nominaColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_nominaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fecha() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina.fechaColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina.fechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fecha_generacion() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina.fecha_generacionColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina.fecha_generacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_frecuencia_pago() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_frecuencia_pagoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_frecuencia_pagoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_desde() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina.frecuencia_desdeColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina.frecuencia_desdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property frecuencia_hasta() As Date
            Get
                Return CType(Me(Me.tableview_nom_nomina.frecuencia_hastaColumn),Date)
            End Get
            Set
                Me(Me.tableview_nom_nomina.frecuencia_hastaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cerrada() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.cerradaColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.cerradaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property numero_dias() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.numero_diasColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.numero_diasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_tercero_cargo() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_tercero_cargoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_tercero_cargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_tercero() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.cod_terceroColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.cod_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_tercero_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.nit_tercero_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.nit_tercero_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_tercero_personal() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.nom_tercero_personalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tercero_personal' de la tabla 'view_nom_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_tercero_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_cargo_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.cod_cargo_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.cod_cargo_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_cargo_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.nom_cargo_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_cargo_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_centro_utilidad_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.cod_centro_utilidad_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.cod_centro_utilidad_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_centro_utilidad_personal() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.nom_centro_utilidad_personalColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_centro_utilidad_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property salario_basico() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina.salario_basicoColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina.salario_basicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_usuario() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_usuarioColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_usuario() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.nom_usuarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_usuario' de la tabla 'view_nom_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_completo() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.nom_completoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_completo' de la tabla 'view_nom_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_completoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_nomina_concepto() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_nomina_conceptoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_nomina_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dias_laborados() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.dias_laboradosColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.dias_laboradosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property horas_laboradas() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.horas_laboradasColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.horas_laboradasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_concepto() As Integer
            Get
                Return CType(Me(Me.tableview_nom_nomina.ide_conceptoColumn),Integer)
            End Get
            Set
                Me(Me.tableview_nom_nomina.ide_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_concepto() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.nom_conceptoColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.nom_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property porcentaje() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina.porcentajeColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina.porcentajeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_fijo() As Decimal
            Get
                Return CType(Me(Me.tableview_nom_nomina.valor_fijoColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_fijoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property base() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.baseColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.baseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tipo() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.tipoColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.tipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property concepto_ley() As String
            Get
                Return CType(Me(Me.tableview_nom_nomina.concepto_leyColumn),String)
            End Get
            Set
                Me(Me.tableview_nom_nomina.concepto_leyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_dia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_diaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_dia' de la tabla 'view_nom_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_diaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_hora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_horaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_hora' de la tabla 'view_nom_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_horaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje_mes() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_porcentaje_mesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje_mes' de la tabla 'view_nom_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_porcentaje_mesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje_hora() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_porcentaje_horaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje_hora' de la tabla 'view_nom_nomina' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_porcentaje_horaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_porcentaje() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_porcentajeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_porcentaje' de la tabla 'view_nom_nomina' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_porcentajeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property valor_fijo_concepto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.valor_fijo_conceptoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor_fijo_concepto' de la tabla 'view_nom_nomina' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.valor_fijo_conceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property subtotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.subtotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'subtotal' de la tabla 'view_nom_nomina' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.subtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property total_salario_basico() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableview_nom_nomina.total_salario_basicoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'total_salario_basico' de la tabla 'view_nom_nomina' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_nom_nomina.total_salario_basicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_tercero_personalNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.nom_tercero_personalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_tercero_personalNull()
            Me(Me.tableview_nom_nomina.nom_tercero_personalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_usuarioNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.nom_usuarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_usuarioNull()
            Me(Me.tableview_nom_nomina.nom_usuarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnom_completoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.nom_completoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnom_completoNull()
            Me(Me.tableview_nom_nomina.nom_completoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_diaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_diaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_diaNull()
            Me(Me.tableview_nom_nomina.valor_diaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_horaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_horaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_horaNull()
            Me(Me.tableview_nom_nomina.valor_horaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentaje_mesNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_porcentaje_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentaje_mesNull()
            Me(Me.tableview_nom_nomina.valor_porcentaje_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentaje_horaNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_porcentaje_horaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentaje_horaNull()
            Me(Me.tableview_nom_nomina.valor_porcentaje_horaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_porcentajeNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_porcentajeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_porcentajeNull()
            Me(Me.tableview_nom_nomina.valor_porcentajeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isvalor_fijo_conceptoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.valor_fijo_conceptoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setvalor_fijo_conceptoNull()
            Me(Me.tableview_nom_nomina.valor_fijo_conceptoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IssubtotalNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.subtotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetsubtotalNull()
            Me(Me.tableview_nom_nomina.subtotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istotal_salario_basicoNull() As Boolean
            Return Me.IsNull(Me.tableview_nom_nomina.total_salario_basicoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settotal_salario_basicoNull()
            Me(Me.tableview_nom_nomina.total_salario_basicoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class salario_terceroRow
        Inherits Global.System.Data.DataRow
        
        Private tablesalario_tercero As salario_terceroDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablesalario_tercero = CType(Me.Table,salario_terceroDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nit_ter() As String
            Get
                Return CType(Me(Me.tablesalario_tercero.nit_terColumn),String)
            End Get
            Set
                Me(Me.tablesalario_tercero.nit_terColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
