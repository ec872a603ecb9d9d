Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_remisionDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_remisionRow)
        
        Private columnnum_remision As Global.System.Data.DataColumn
        
        Private columnfec_remision As Global.System.Data.DataColumn
        
        Private columnnum_factura As Global.System.Data.DataColumn
        
        Private columnnum_cotizacion As Global.System.Data.DataColumn
        
        Private columncod_ter_cliente As Global.System.Data.DataColumn
        
        Private columncod_ter_vendedor As Global.System.Data.DataColumn
        
        Private columndet_remision As Global.System.Data.DataColumn
        
        Private columntip_remision As Global.System.Data.DataColumn
        
        Private columnide_usuario As Global.System.Data.DataColumn
        
        Private columncod_articulo As Global.System.Data.DataColumn
        
        Private columndescripcion As Global.System.Data.DataColumn
        
        Private columncan_solicitada As Global.System.Data.DataColumn
        
        Private columncan_atendida As Global.System.Data.DataColumn
        
        Private columnval_articulo As Global.System.Data.DataColumn
        
        Private columniva_articulo As Global.System.Data.DataColumn
        
        Private columndes_articulo As Global.System.Data.DataColumn
        
        Private columnnom_usuario As Global.System.Data.DataColumn
        
        Private columnnom_completo As Global.System.Data.DataColumn
        
        Private columnnit_cliente As Global.System.Data.DataColumn
        
        Private columnnom_cliente As Global.System.Data.DataColumn
        
        Private columnrep_legal As Global.System.Data.DataColumn
        
        Private columndir_ter As Global.System.Data.DataColumn
        
        Private columntel_ter As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnide_mun As Global.System.Data.DataColumn
        
        Private columnnom_mun As Global.System.Data.DataColumn
        
        Private columnnit_vendedor As Global.System.Data.DataColumn
        
        Private columnnom_vendedor As Global.System.Data.DataColumn
        
        Private columncod_dep As Global.System.Data.DataColumn
        
        Private columnnom_dep As Global.System.Data.DataColumn
        
        Private columnnom_articulo As Global.System.Data.DataColumn
        
        Private columncod_presentacion As Global.System.Data.DataColumn
        
        Private columncar_articulo As Global.System.Data.DataColumn
        
        Private columnacc_articulo As Global.System.Data.DataColumn
        
        Private columncod_unidad_medida As Global.System.Data.DataColumn
        
        Private columnexistencias As Global.System.Data.DataColumn
        
        Private columnval_promedio As Global.System.Data.DataColumn
        
        Private columnpre_articulo As Global.System.Data.DataColumn
        
        Private columncod_subgrupo As Global.System.Data.DataColumn
        
        Private columncod_modelo As Global.System.Data.DataColumn
        
        Private columncod_referencia As Global.System.Data.DataColumn
        
        Private columncod_marca As Global.System.Data.DataColumn
        
        Private columncod_linea As Global.System.Data.DataColumn
        
        Private columntop_minimo As Global.System.Data.DataColumn
        
        Private columntop_maximo As Global.System.Data.DataColumn
        
        Private columnivaarticulo As Global.System.Data.DataColumn
        
        Private columnnom_presentacion As Global.System.Data.DataColumn
        
        Private columnnom_unidad_medida As Global.System.Data.DataColumn
        
        Private columnnom_subgrupo As Global.System.Data.DataColumn
        
        Private columncod_grupo As Global.System.Data.DataColumn
        
        Private columnnom_grupo As Global.System.Data.DataColumn
        
        Private columnnom_modelo As Global.System.Data.DataColumn
        
        Private columnnom_referencia As Global.System.Data.DataColumn
        
        Private columnnom_marca As Global.System.Data.DataColumn
        
        Private columnnom_linea As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property iva_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columniva_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property des_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndes_articulo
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
        Public ReadOnly Property nit_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnit_cliente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_cliente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property rep_legalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrep_legal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property dir_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndir_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tel_terColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel_ter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ide_munColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnide_mun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_munColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_mun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nit_vendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnit_vendedor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_vendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_vendedor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_depColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_dep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_depColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_dep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_presentacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_presentacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property car_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncar_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property acc_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnacc_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_unidad_medidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_unidad_medida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property existenciasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexistencias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_promedioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_promedio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property pre_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpre_articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_subgrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_subgrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_modeloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_modelo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_referenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_referencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_marcaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_marca
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_lineaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_linea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property top_minimoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntop_minimo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property top_maximoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntop_maximo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ivaarticuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnivaarticulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_presentacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_presentacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_unidad_medidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_unidad_medida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_subgrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_subgrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_grupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_grupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_grupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_grupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_modeloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_modelo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_referenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_referencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_marcaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_marca
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_lineaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_linea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_alm_remisionRow
            Get
                Return CType(Me.Rows(index),view_alm_remisionRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowChanging As view_alm_remisionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowChanged As view_alm_remisionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowDeleting As view_alm_remisionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event view_alm_remisionRowDeleted As view_alm_remisionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_alm_remisionRow(ByVal row As view_alm_remisionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_alm_remisionRow(ByVal num_remision As Decimal, ByVal fec_remision As Date, ByVal num_factura As String, ByVal num_cotizacion As String, ByVal cod_ter_cliente As String, ByVal cod_ter_vendedor As String, ByVal det_remision As String, ByVal tip_remision As String, ByVal ide_usuario As Integer, ByVal cod_articulo As String, ByVal descripcion As String, ByVal can_solicitada As Decimal, ByVal can_atendida As Decimal, ByVal val_articulo As Decimal, ByVal iva_articulo As Decimal, ByVal des_articulo As Decimal, ByVal nom_usuario As String, ByVal nom_completo As String, ByVal nit_cliente As String, ByVal nom_cliente As String, ByVal rep_legal As String, ByVal dir_ter As String, ByVal tel_ter As String, ByVal email As String, ByVal ide_mun As String, ByVal nom_mun As String, ByVal nit_vendedor As String, ByVal nom_vendedor As String, ByVal cod_dep As String, ByVal nom_dep As String, ByVal nom_articulo As String, ByVal cod_presentacion As String, ByVal car_articulo As String, ByVal acc_articulo As String, ByVal cod_unidad_medida As String, ByVal existencias As Decimal, ByVal val_promedio As Decimal, ByVal pre_articulo As Decimal, ByVal cod_subgrupo As String, ByVal cod_modelo As String, ByVal cod_referencia As String, ByVal cod_marca As String, ByVal cod_linea As String, ByVal top_minimo As Short, ByVal top_maximo As Short, ByVal ivaarticulo As Decimal, ByVal nom_presentacion As String, ByVal nom_unidad_medida As String, ByVal nom_subgrupo As String, ByVal cod_grupo As String, ByVal nom_grupo As String, ByVal nom_modelo As String, ByVal nom_referencia As String, ByVal nom_marca As String, ByVal nom_linea As String) As view_alm_remisionRow
            Dim rowview_alm_remisionRow As view_alm_remisionRow = CType(Me.NewRow,view_alm_remisionRow)
            Dim columnValuesArray() As Object = New Object() {num_remision, fec_remision, num_factura, num_cotizacion, cod_ter_cliente, cod_ter_vendedor, det_remision, tip_remision, ide_usuario, cod_articulo, descripcion, can_solicitada, can_atendida, val_articulo, iva_articulo, des_articulo, nom_usuario, nom_completo, nit_cliente, nom_cliente, rep_legal, dir_ter, tel_ter, email, ide_mun, nom_mun, nit_vendedor, nom_vendedor, cod_dep, nom_dep, nom_articulo, cod_presentacion, car_articulo, acc_articulo, cod_unidad_medida, existencias, val_promedio, pre_articulo, cod_subgrupo, cod_modelo, cod_referencia, cod_marca, cod_linea, top_minimo, top_maximo, ivaarticulo, nom_presentacion, nom_unidad_medida, nom_subgrupo, cod_grupo, nom_grupo, nom_modelo, nom_referencia, nom_marca, nom_linea}
            rowview_alm_remisionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_alm_remisionRow)
            Return rowview_alm_remisionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindBynum_remision(ByVal num_remision As Decimal) As view_alm_remisionRow
            Return CType(Me.Rows.Find(New Object() {num_remision}),view_alm_remisionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_alm_remisionDataTable = CType(MyBase.Clone,view_alm_remisionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_alm_remisionDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnnum_remision = MyBase.Columns("num_remision")
            Me.columnfec_remision = MyBase.Columns("fec_remision")
            Me.columnnum_factura = MyBase.Columns("num_factura")
            Me.columnnum_cotizacion = MyBase.Columns("num_cotizacion")
            Me.columncod_ter_cliente = MyBase.Columns("cod_ter_cliente")
            Me.columncod_ter_vendedor = MyBase.Columns("cod_ter_vendedor")
            Me.columndet_remision = MyBase.Columns("det_remision")
            Me.columntip_remision = MyBase.Columns("tip_remision")
            Me.columnide_usuario = MyBase.Columns("ide_usuario")
            Me.columncod_articulo = MyBase.Columns("cod_articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columncan_solicitada = MyBase.Columns("can_solicitada")
            Me.columncan_atendida = MyBase.Columns("can_atendida")
            Me.columnval_articulo = MyBase.Columns("val_articulo")
            Me.columniva_articulo = MyBase.Columns("iva_articulo")
            Me.columndes_articulo = MyBase.Columns("des_articulo")
            Me.columnnom_usuario = MyBase.Columns("nom_usuario")
            Me.columnnom_completo = MyBase.Columns("nom_completo")
            Me.columnnit_cliente = MyBase.Columns("nit_cliente")
            Me.columnnom_cliente = MyBase.Columns("nom_cliente")
            Me.columnrep_legal = MyBase.Columns("rep_legal")
            Me.columndir_ter = MyBase.Columns("dir_ter")
            Me.columntel_ter = MyBase.Columns("tel_ter")
            Me.columnemail = MyBase.Columns("email")
            Me.columnide_mun = MyBase.Columns("ide_mun")
            Me.columnnom_mun = MyBase.Columns("nom_mun")
            Me.columnnit_vendedor = MyBase.Columns("nit_vendedor")
            Me.columnnom_vendedor = MyBase.Columns("nom_vendedor")
            Me.columncod_dep = MyBase.Columns("cod_dep")
            Me.columnnom_dep = MyBase.Columns("nom_dep")
            Me.columnnom_articulo = MyBase.Columns("nom_articulo")
            Me.columncod_presentacion = MyBase.Columns("cod_presentacion")
            Me.columncar_articulo = MyBase.Columns("car_articulo")
            Me.columnacc_articulo = MyBase.Columns("acc_articulo")
            Me.columncod_unidad_medida = MyBase.Columns("cod_unidad_medida")
            Me.columnexistencias = MyBase.Columns("existencias")
            Me.columnval_promedio = MyBase.Columns("val_promedio")
            Me.columnpre_articulo = MyBase.Columns("pre_articulo")
            Me.columncod_subgrupo = MyBase.Columns("cod_subgrupo")
            Me.columncod_modelo = MyBase.Columns("cod_modelo")
            Me.columncod_referencia = MyBase.Columns("cod_referencia")
            Me.columncod_marca = MyBase.Columns("cod_marca")
            Me.columncod_linea = MyBase.Columns("cod_linea")
            Me.columntop_minimo = MyBase.Columns("top_minimo")
            Me.columntop_maximo = MyBase.Columns("top_maximo")
            Me.columnivaarticulo = MyBase.Columns("ivaarticulo")
            Me.columnnom_presentacion = MyBase.Columns("nom_presentacion")
            Me.columnnom_unidad_medida = MyBase.Columns("nom_unidad_medida")
            Me.columnnom_subgrupo = MyBase.Columns("nom_subgrupo")
            Me.columncod_grupo = MyBase.Columns("cod_grupo")
            Me.columnnom_grupo = MyBase.Columns("nom_grupo")
            Me.columnnom_modelo = MyBase.Columns("nom_modelo")
            Me.columnnom_referencia = MyBase.Columns("nom_referencia")
            Me.columnnom_marca = MyBase.Columns("nom_marca")
            Me.columnnom_linea = MyBase.Columns("nom_linea")
        End Sub
        
    End Class
    
End Class
