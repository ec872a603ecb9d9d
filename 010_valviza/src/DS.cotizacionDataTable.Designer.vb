Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_cotizacionDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_cotizacionRow)
        

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property nom_completoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_completo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cod_ter_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_ter_cliente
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
        Public ReadOnly Property dir_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndir_cliente
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tel_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel_cliente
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
        Public ReadOnly Property cod_ter_vendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_ter_vendedor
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
        Public ReadOnly Property cod_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_articulo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property can_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncan_articulo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property val_articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_articulo
            End Get
        End Property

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
        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property est_cotizacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnest_cotizacion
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
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As view_alm_cotizacionRow
            Get
                Return CType(Me.Rows(index),view_alm_cotizacionRow)
            End Get
        End Property


        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addview_alm_cotizacionRow(ByVal row As view_alm_cotizacionRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addview_alm_cotizacionRow( _
                    ByVal num_cotizacion As Decimal,  _
                    ByVal fec_cotizacion As Date,  _
                    ByVal vig_cotizacion As String,  _
                    ByVal for_pago As String,  _
                    ByVal dia_credito As Short,  _
                    ByVal tie_entrega As Short,  _
                    ByVal det_cotizacion As String,  _
                    ByVal obs_tiempo_entrega As String,  _
                    ByVal ide_usuario As Integer,  _
                    ByVal nom_usuario As String,  _
                    ByVal nom_completo As String,  _
                    ByVal cod_ter_cliente As String,  _
                    ByVal nit_cliente As String,  _
                    ByVal nom_cliente As String,  _
                    ByVal rep_legal As String,  _
                    ByVal dir_cliente As String,  _
                    ByVal tel_cliente As String,  _
                    ByVal ide_mun As String,  _
                    ByVal nom_mun As String,  _
                    ByVal cod_ter_vendedor As String,  _
                    ByVal nit_vendedor As String,  _
                    ByVal nom_vendedor As String,  _
                    ByVal cod_dep As String,  _
                    ByVal nom_dep As String,  _
                    ByVal cod_articulo As String,  _
                    ByVal can_articulo As Integer,  _
                    ByVal val_articulo As Decimal,  _
                    ByVal iva_articulo As Decimal,  _
                    ByVal des_articulo As Decimal,  _
                    ByVal descripcion As String,  _
                    ByVal est_cotizacion As String,  _
                    ByVal nom_articulo As String,  _
                    ByVal cod_presentacion As String,  _
                    ByVal car_articulo As String,  _
                    ByVal acc_articulo As String,  _
                    ByVal cod_unidad_medida As String,  _
                    ByVal existencias As Decimal,  _
                    ByVal val_promedio As Decimal,  _
                    ByVal pre_articulo As Decimal,  _
                    ByVal cod_subgrupo As String,  _
                    ByVal cod_modelo As String,  _
                    ByVal cod_referencia As String,  _
                    ByVal cod_marca As String,  _
                    ByVal cod_linea As String,  _
                    ByVal top_minimo As Short,  _
                    ByVal top_maximo As Short,  _
                    ByVal ivaarticulo As Decimal,  _
                    ByVal nom_presentacion As String,  _
                    ByVal nom_unidad_medida As String,  _
                    ByVal nom_subgrupo As String,  _
                    ByVal cod_grupo As String,  _
                    ByVal nom_grupo As String,  _
                    ByVal nom_modelo As String,  _
                    ByVal nom_referencia As String,  _
                    ByVal nom_marca As String,  _
                    ByVal nom_linea As String) As view_alm_cotizacionRow
            Dim rowview_alm_cotizacionRow As view_alm_cotizacionRow = CType(Me.NewRow,view_alm_cotizacionRow)
            Dim columnValuesArray() As Object = New Object() {num_cotizacion, fec_cotizacion, vig_cotizacion, for_pago, dia_credito, tie_entrega, det_cotizacion, obs_tiempo_entrega, ide_usuario, nom_usuario, nom_completo, cod_ter_cliente, nit_cliente, nom_cliente, rep_legal, dir_cliente, tel_cliente, ide_mun, nom_mun, cod_ter_vendedor, nit_vendedor, nom_vendedor, cod_dep, nom_dep, cod_articulo, can_articulo, val_articulo, iva_articulo, des_articulo, descripcion, est_cotizacion, nom_articulo, cod_presentacion, car_articulo, acc_articulo, cod_unidad_medida, existencias, val_promedio, pre_articulo, cod_subgrupo, cod_modelo, cod_referencia, cod_marca, cod_linea, top_minimo, top_maximo, ivaarticulo, nom_presentacion, nom_unidad_medida, nom_subgrupo, cod_grupo, nom_grupo, nom_modelo, nom_referencia, nom_marca, nom_linea}
            rowview_alm_cotizacionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_alm_cotizacionRow)
            Return rowview_alm_cotizacionRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindBynum_cotizacion(ByVal num_cotizacion As Decimal) As view_alm_cotizacionRow
            Return CType(Me.Rows.Find(New Object() {num_cotizacion}),view_alm_cotizacionRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_alm_cotizacionDataTable = CType(MyBase.Clone,view_alm_cotizacionDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_alm_cotizacionDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnnum_cotizacion = MyBase.Columns("num_cotizacion")
            Me.columnfec_cotizacion = MyBase.Columns("fec_cotizacion")
            Me.columnvig_cotizacion = MyBase.Columns("vig_cotizacion")
            Me.columnfor_pago = MyBase.Columns("for_pago")
            Me.columndia_credito = MyBase.Columns("dia_credito")
            Me.columntie_entrega = MyBase.Columns("tie_entrega")
            Me.columndet_cotizacion = MyBase.Columns("det_cotizacion")
            Me.columnobs_tiempo_entrega = MyBase.Columns("obs_tiempo_entrega")
            Me.columnide_usuario = MyBase.Columns("ide_usuario")
            Me.columnnom_usuario = MyBase.Columns("nom_usuario")
            Me.columnnom_completo = MyBase.Columns("nom_completo")
            Me.columncod_ter_cliente = MyBase.Columns("cod_ter_cliente")
            Me.columnnit_cliente = MyBase.Columns("nit_cliente")
            Me.columnnom_cliente = MyBase.Columns("nom_cliente")
            Me.columnrep_legal = MyBase.Columns("rep_legal")
            Me.columndir_cliente = MyBase.Columns("dir_cliente")
            Me.columntel_cliente = MyBase.Columns("tel_cliente")
            Me.columnide_mun = MyBase.Columns("ide_mun")
            Me.columnnom_mun = MyBase.Columns("nom_mun")
            Me.columncod_ter_vendedor = MyBase.Columns("cod_ter_vendedor")
            Me.columnnit_vendedor = MyBase.Columns("nit_vendedor")
            Me.columnnom_vendedor = MyBase.Columns("nom_vendedor")
            Me.columncod_dep = MyBase.Columns("cod_dep")
            Me.columnnom_dep = MyBase.Columns("nom_dep")
            Me.columncod_articulo = MyBase.Columns("cod_articulo")
            Me.columncan_articulo = MyBase.Columns("can_articulo")
            Me.columnval_articulo = MyBase.Columns("val_articulo")
            Me.columniva_articulo = MyBase.Columns("iva_articulo")
            Me.columndes_articulo = MyBase.Columns("des_articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columnest_cotizacion = MyBase.Columns("est_cotizacion")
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
