'''<summary>
'''Represents strongly named DataRow class.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class ingresoRow
    Inherits Global.System.Data.DataRow
    
    Private tableingreso As ingresoDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
        MyBase.New(rb)
        Me.tableingreso = CType(Me.Table,ingresoDataTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property num_ingreso() As ULong
        Get
            Try 
                Return CType(Me(Me.tableingreso.num_ingresoColumn),Global.System.UInt64)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_ingreso' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.num_ingresoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property fec_ingreso() As Date
        Get
            Try 
                Return CType(Me(Me.tableingreso.fec_ingresoColumn),Date)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_ingreso' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.fec_ingresoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property cod_tipo_concepto() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.cod_tipo_conceptoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.cod_tipo_conceptoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property nom_tipo_concepto() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.nom_tipo_conceptoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.nom_tipo_conceptoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property can_articulo() As UInteger
        Get
            Try 
                Return CType(Me(Me.tableingreso.can_articuloColumn),UInteger)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.can_articuloColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property valor() As Double
        Get
            Try 
                Return CType(Me(Me.tableingreso.valorColumn),Double)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.valorColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property cod_ter() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.cod_terColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_ter' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.cod_terColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property nit_ter() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.nit_terColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nit_ter' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.nit_terColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property nom_ter() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.nom_terColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_ter' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.nom_terColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property codigo_debito() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.codigo_debitoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigo_debito' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.codigo_debitoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property cuenta_debito() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.cuenta_debitoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cuenta_debito' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.cuenta_debitoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property codigo_credito() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.codigo_creditoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigo_credito' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.codigo_creditoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property cuenta_credito() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.cuenta_creditoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cuenta_credito' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.cuenta_creditoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property codigo_presupuesto() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.codigo_presupuestoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'codigo_presupuesto' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.codigo_presupuestoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property cuenta_presupuesto() As String
        Get
            Try 
                Return CType(Me(Me.tableingreso.cuenta_presupuestoColumn),String)
            Catch e As Global.System.InvalidCastException
                Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cuenta_presupuesto' de la tabla 'ingreso' es DBNull.", e)
            End Try
        End Get
        Set
            Me(Me.tableingreso.cuenta_presupuestoColumn) = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isnum_ingresoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.num_ingresoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setnum_ingresoNull()
        Me(Me.tableingreso.num_ingresoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isfec_ingresoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.fec_ingresoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setfec_ingresoNull()
        Me(Me.tableingreso.fec_ingresoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscod_tipo_conceptoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.cod_tipo_conceptoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcod_tipo_conceptoNull()
        Me(Me.tableingreso.cod_tipo_conceptoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isnom_tipo_conceptoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.nom_tipo_conceptoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setnom_tipo_conceptoNull()
        Me(Me.tableingreso.nom_tipo_conceptoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscan_articuloNull() As Boolean
        Return Me.IsNull(Me.tableingreso.can_articuloColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcan_articuloNull()
        Me(Me.tableingreso.can_articuloColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsvalorNull() As Boolean
        Return Me.IsNull(Me.tableingreso.valorColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetvalorNull()
        Me(Me.tableingreso.valorColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscod_terNull() As Boolean
        Return Me.IsNull(Me.tableingreso.cod_terColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcod_terNull()
        Me(Me.tableingreso.cod_terColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isnit_terNull() As Boolean
        Return Me.IsNull(Me.tableingreso.nit_terColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setnit_terNull()
        Me(Me.tableingreso.nit_terColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isnom_terNull() As Boolean
        Return Me.IsNull(Me.tableingreso.nom_terColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setnom_terNull()
        Me(Me.tableingreso.nom_terColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscodigo_debitoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.codigo_debitoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcodigo_debitoNull()
        Me(Me.tableingreso.codigo_debitoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscuenta_debitoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.cuenta_debitoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcuenta_debitoNull()
        Me(Me.tableingreso.cuenta_debitoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscodigo_creditoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.codigo_creditoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcodigo_creditoNull()
        Me(Me.tableingreso.codigo_creditoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscuenta_creditoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.cuenta_creditoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcuenta_creditoNull()
        Me(Me.tableingreso.cuenta_creditoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscodigo_presupuestoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.codigo_presupuestoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcodigo_presupuestoNull()
        Me(Me.tableingreso.codigo_presupuestoColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Iscuenta_presupuestoNull() As Boolean
        Return Me.IsNull(Me.tableingreso.cuenta_presupuestoColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setcuenta_presupuestoNull()
        Me(Me.tableingreso.cuenta_presupuestoColumn) = Global.System.Convert.DBNull
    End Sub
End Class

'''<summary>
'''Row event argument class
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class terceroRowChangeEvent
    Inherits Global.System.EventArgs
    
    Private eventAction As Global.System.Data.DataRowAction
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Action() As Global.System.Data.DataRowAction
        Get
            Return Me.eventAction
        End Get
    End Property
End Class

'''<summary>
'''Row event argument class
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class ingreso_concepto_tipoRowChangeEvent
    Inherits Global.System.EventArgs
    
    Private eventAction As Global.System.Data.DataRowAction
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Action() As Global.System.Data.DataRowAction
        Get
            Return Me.eventAction
        End Get
    End Property
End Class

'''<summary>
'''Row event argument class
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class ingreso_concepto_imprimirRowChangeEvent
    Inherits Global.System.EventArgs
    
    Private eventRow As ingreso_concepto_imprimirRow
    
    Private eventAction As Global.System.Data.DataRowAction
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New(ByVal row As ingreso_concepto_imprimirRow, ByVal action As Global.System.Data.DataRowAction)
        MyBase.New
        Me.eventRow = row
        Me.eventAction = action
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Row() As ingreso_concepto_imprimirRow
        Get
            Return Me.eventRow
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Action() As Global.System.Data.DataRowAction
        Get
            Return Me.eventAction
        End Get
    End Property
End Class

'''<summary>
'''Row event argument class
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class ingresoRowChangeEvent
    Inherits Global.System.EventArgs
    
    Private eventRow As ingresoRow
    
    Private eventAction As Global.System.Data.DataRowAction
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New(ByVal row As ingresoRow, ByVal action As Global.System.Data.DataRowAction)
        MyBase.New
        Me.eventRow = row
        Me.eventAction = action
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Row() As ingresoRow
        Get
            Return Me.eventRow
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Action() As Global.System.Data.DataRowAction
        Get
            Return Me.eventAction
        End Get
    End Property
End Class
