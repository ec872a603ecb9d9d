Option Strict Off
Option Explicit On

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub view_tercero_nominaRowChangeEventHandler(ByVal sender As Object, ByVal e As view_tercero_nominaRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub thu_educacion_superior_terceroRowChangeEventHandler(ByVal sender As Object, ByVal e As thu_educacion_superior_terceroRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub view_tercero_idiomaRowChangeEventHandler(ByVal sender As Object, ByVal e As view_tercero_idiomaRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub view_tercero_experiencia_laboralRowChangeEventHandler(ByVal sender As Object, ByVal e As view_tercero_experiencia_laboralRowChangeEvent)
    
    Partial Public Class view_tercero_experiencia_laboralRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_experiencia_laboral() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.ide_experiencia_laboralColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.ide_experiencia_laboralColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_empresa() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.nom_empresaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.nom_empresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tipo_empresa() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.tipo_empresaColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.tipo_empresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Ide_Mun() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.Ide_MunColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.Ide_MunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property email_empresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_experiencia_laboral.email_empresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'email_empresa' de la tabla 'view_tercero_experiencia_laboral'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.email_empresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tel_empresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_experiencia_laboral.tel_empresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'tel_empresa' de la tabla 'view_tercero_experiencia_laboral'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.tel_empresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dir_empresa() As String
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_experiencia_laboral.dir_empresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'dir_empresa' de la tabla 'view_tercero_experiencia_laboral'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.dir_empresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_ingreso() As Date
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.fec_ingresoColumn),Date)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.fec_ingresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property fec_retiro() As Date
            Get
                Try 
                    Return CType(Me(Me.tableview_tercero_experiencia_laboral.fec_retiroColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_retiro' de la tabla 'view_tercero_experiencia_laboral'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.fec_retiroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_cargo() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.cod_cargoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.cod_cargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_centro_costo() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.cod_centro_costoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.cod_centro_costoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property esactual() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.esactualColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.esactualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property anno_experiencia() As Decimal
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.anno_experienciaColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.anno_experienciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mes_experiencia() As Decimal
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.mes_experienciaColumn),Decimal)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.mes_experienciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_pais() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.cod_paisColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.cod_paisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_pais() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.nom_paisColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.nom_paisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Mun() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.Cod_MunColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.Cod_MunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Mun() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.Nom_MunColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.Nom_MunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Dep() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.Cod_DepColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.Cod_DepColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_dep() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.nom_depColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.nom_depColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_cargo() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.nom_cargoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.nom_cargoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_centro_costo() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.nom_centro_costoColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.nom_centro_costoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cod_ter() As String
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.cod_terColumn),String)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.cod_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ide_pais() As Integer
            Get
                Return CType(Me(Me.tableview_tercero_experiencia_laboral.ide_paisColumn),Integer)
            End Get
            Set
                Me(Me.tableview_tercero_experiencia_laboral.ide_paisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isemail_empresaNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_experiencia_laboral.email_empresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setemail_empresaNull()
            Me(Me.tableview_tercero_experiencia_laboral.email_empresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istel_empresaNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_experiencia_laboral.tel_empresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settel_empresaNull()
            Me(Me.tableview_tercero_experiencia_laboral.tel_empresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdir_empresaNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_experiencia_laboral.dir_empresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdir_empresaNull()
            Me(Me.tableview_tercero_experiencia_laboral.dir_empresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isfec_retiroNull() As Boolean
            Return Me.IsNull(Me.tableview_tercero_experiencia_laboral.fec_retiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setfec_retiroNull()
            Me(Me.tableview_tercero_experiencia_laboral.fec_retiroColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class view_tercero_idiomaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As view_tercero_idiomaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As view_tercero_idiomaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As view_tercero_idiomaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class thu_educacion_superior_terceroRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As thu_educacion_superior_terceroRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As thu_educacion_superior_terceroRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As thu_educacion_superior_terceroRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class view_tercero_nominaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As view_tercero_nominaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As view_tercero_nominaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As view_tercero_nominaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class view_tercero_experiencia_laboralRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As view_tercero_experiencia_laboralRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As view_tercero_experiencia_laboralRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As view_tercero_experiencia_laboralRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
