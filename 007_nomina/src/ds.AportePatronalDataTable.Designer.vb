Option Strict Off
Option Explicit On

Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class view_nom_nomina_detalle_aporte_patronalDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_nom_nomina_detalle_aporte_patronalRow)
        
        Private columnide_nomina_concepto As Global.System.Data.DataColumn
        
        Private columndias_laborados As Global.System.Data.DataColumn
        
        Private columnhoras_laboradas As Global.System.Data.DataColumn
        
        Private columnide_concepto As Global.System.Data.DataColumn
        
        Private columnnom_concepto As Global.System.Data.DataColumn
        
        Private columnporcentaje As Global.System.Data.DataColumn
        
        Private columnvalor_fijo As Global.System.Data.DataColumn
        
        Private columnbase As Global.System.Data.DataColumn
        
        Private columnconcepto_ley As Global.System.Data.DataColumn
        
        Private columntipo As Global.System.Data.DataColumn
        
        Private columnide_nomina As Global.System.Data.DataColumn
        
        Private columnfecha As Global.System.Data.DataColumn
        
        Private columnfecha_generacion As Global.System.Data.DataColumn
        
        Private columnfrecuencia_desde As Global.System.Data.DataColumn
        
        Private columnfrecuencia_hasta As Global.System.Data.DataColumn
        
        Private columncerrada As Global.System.Data.DataColumn
        
        Private columnnumero_dias As Global.System.Data.DataColumn
        
        Private columnide_tercero_cargo As Global.System.Data.DataColumn
        
        Private columncod_tercero As Global.System.Data.DataColumn
        
        Private columnnit_tercero_personal As Global.System.Data.DataColumn
        
        Private columnnom_tercero_personal As Global.System.Data.DataColumn
        
        Private columncod_cargo_personal As Global.System.Data.DataColumn
        
        Private columnnom_cargo_personal As Global.System.Data.DataColumn
        
        Private columncod_centro_utilidad_personal As Global.System.Data.DataColumn
        
        Private columnnom_centro_utilidad_personal As Global.System.Data.DataColumn
        
        Private columnsalario_basico As Global.System.Data.DataColumn
        
        Private columnide_usuario As Global.System.Data.DataColumn
        
        Private columnnom_usuario As Global.System.Data.DataColumn
        
        Private columnnom_completo As Global.System.Data.DataColumn
        
        Private columnvalor_dia As Global.System.Data.DataColumn
        
        Private columnvalor_hora As Global.System.Data.DataColumn
        
        Private columnvalor_porcentaje_mes As Global.System.Data.DataColumn
        
        Private columnvalor_porcentaje_hora As Global.System.Data.DataColumn
        
        Private columnvalor_porcentaje As Global.System.Data.DataColumn
        
        Private columnvalor_fijo_concepto As Global.System.Data.DataColumn
        
        Private columnsubtotal As Global.System.Data.DataColumn
        
        Private columnide_frecuencia_pago As Global.System.Data.DataColumn
        
        Private columntotal_salario_basico As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "view_nom_nomina_detalle_aporte_patronal"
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
        Public ReadOnly Property ide_nomina_conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_nomina_concepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property dias_laboradosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndias_laborados
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property horas_laboradasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhoras_laboradas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_concepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_concepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property porcentajeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnporcentaje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_fijoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_fijo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property baseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property concepto_leyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconcepto_ley
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_nominaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_nomina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property fecha_generacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha_generacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property frecuencia_desdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrecuencia_desde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property frecuencia_hastaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrecuencia_hasta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cerradaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncerrada
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property numero_diasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumero_dias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_tercero_cargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_tercero_cargo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_terceroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_tercero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nit_tercero_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnit_tercero_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_tercero_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_tercero_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_cargo_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_cargo_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_cargo_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_cargo_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_centro_utilidad_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_centro_utilidad_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_centro_utilidad_personalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_centro_utilidad_personal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property salario_basicoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsalario_basico
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_usuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_usuario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_usuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_usuario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_completoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_completo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_diaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_dia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_horaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_hora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_porcentaje_mesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_porcentaje_mes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_porcentaje_horaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_porcentaje_hora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_porcentajeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_porcentaje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property valor_fijo_conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor_fijo_concepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property subtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_frecuencia_pagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_frecuencia_pago
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property total_salario_basicoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_salario_basico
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_nom_nomina_detalle_aporte_patronalRow
            Get
                Return CType(Me.Rows(index),view_nom_nomina_detalle_aporte_patronalRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_nom_nomina_detalle_aporte_patronalRowChanging As view_nom_nomina_detalle_aporte_patronalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_nom_nomina_detalle_aporte_patronalRowChanged As view_nom_nomina_detalle_aporte_patronalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_nom_nomina_detalle_aporte_patronalRowDeleting As view_nom_nomina_detalle_aporte_patronalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_nom_nomina_detalle_aporte_patronalRowDeleted As view_nom_nomina_detalle_aporte_patronalRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_nom_nomina_detalle_aporte_patronalRow(ByVal row As view_nom_nomina_detalle_aporte_patronalRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_nom_nomina_detalle_aporte_patronalRow(ByVal ide_nomina_concepto As Integer, ByVal dias_laborados As Integer, ByVal horas_laboradas As Integer, ByVal ide_concepto As Integer, ByVal nom_concepto As String, ByVal porcentaje As Decimal, ByVal valor_fijo As Decimal, ByVal base As String, ByVal concepto_ley As String, ByVal tipo As String, ByVal ide_nomina As Integer, ByVal fecha As Date, ByVal fecha_generacion As Date, ByVal frecuencia_desde As Date, ByVal frecuencia_hasta As Date, ByVal cerrada As String, ByVal numero_dias As Integer, ByVal ide_tercero_cargo As Integer, ByVal cod_tercero As String, ByVal nit_tercero_personal As String, ByVal nom_tercero_personal As String, ByVal cod_cargo_personal As String, ByVal nom_cargo_personal As String, ByVal cod_centro_utilidad_personal As String, ByVal nom_centro_utilidad_personal As String, ByVal salario_basico As Decimal, ByVal ide_usuario As Integer, ByVal nom_usuario As String, ByVal nom_completo As String, ByVal valor_dia As Decimal, ByVal valor_hora As Decimal, ByVal valor_porcentaje_mes As Decimal, ByVal valor_porcentaje_hora As Decimal, ByVal valor_porcentaje As Decimal, ByVal valor_fijo_concepto As Decimal, ByVal subtotal As Decimal, ByVal ide_frecuencia_pago As Integer, ByVal total_salario_basico As Decimal) As view_nom_nomina_detalle_aporte_patronalRow
            Dim rowview_nom_nomina_detalle_aporte_patronalRow As view_nom_nomina_detalle_aporte_patronalRow = CType(Me.NewRow,view_nom_nomina_detalle_aporte_patronalRow)
            Dim columnValuesArray() As Object = New Object() {ide_nomina_concepto, dias_laborados, horas_laboradas, ide_concepto, nom_concepto, porcentaje, valor_fijo, base, concepto_ley, tipo, ide_nomina, fecha, fecha_generacion, frecuencia_desde, frecuencia_hasta, cerrada, numero_dias, ide_tercero_cargo, cod_tercero, nit_tercero_personal, nom_tercero_personal, cod_cargo_personal, nom_cargo_personal, cod_centro_utilidad_personal, nom_centro_utilidad_personal, salario_basico, ide_usuario, nom_usuario, nom_completo, valor_dia, valor_hora, valor_porcentaje_mes, valor_porcentaje_hora, valor_porcentaje, valor_fijo_concepto, subtotal, ide_frecuencia_pago, total_salario_basico}
            rowview_nom_nomina_detalle_aporte_patronalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_nom_nomina_detalle_aporte_patronalRow)
            Return rowview_nom_nomina_detalle_aporte_patronalRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_nom_nomina_detalle_aporte_patronalDataTable = CType(MyBase.Clone,view_nom_nomina_detalle_aporte_patronalDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_nom_nomina_detalle_aporte_patronalDataTable()
        End Function
        
    End Class
    
End Class
